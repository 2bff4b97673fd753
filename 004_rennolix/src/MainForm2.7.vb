' Handles the Command12 click by checking the mark lists, the line-type settings on the acad form
' and the selected record, then looping IoIndex from ilsp1 to ilsp2 and building AutoLISP text in
' UlString for each chosen mark. The text draws bolt circles with hatching, tiers of linear
' dimensions for sub-columns, cap steps and bolt spacings, centre lines, a leader with a mark
' circle, and section marks. Every point is written as an offset from x1,y1, a point the script
' asks the user to pick, and dimension tiers move outward through the shared VshValue, VshValue2,
' VshValue3 and VshValue4 values as each dimension is added. The script is written to rsm.lsp in
' stempdir_ and copied to stempdir_common when the last index is reached, or straight after kusti
' when Check6 is set. CfIndex, vsho and Text1(16) are saved first and written back after the loop
' and on several early exits, and helpers such as obmen2, proc1 and risog are called at fixed
' points between the drawing steps.
Partial Friend Class MainForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each guard below exits the handler without drawing anything, so these checks must stay ahead
    ''' of the CfIndex and Text1(16) swaps that happen inside the loop.
    ''' </summary>
    Private Sub Command12_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command12.Click
        Dim extraOffset As Single
        ' These are Short, so Single values assigned to them are rounded to whole units. For
        ' example, a bolt offset that passes the sub-column half-size by 175.5 is stored in overX
        ' as 176.
        Dim textShift, overX, overY As Short
        ' A CfIndex of 0 means no entry is current. All later table lookups index by CfIndex, so
        ' the handler only beeps and stops.
        If CfIndex = 0 Then
            Beep()
            Exit Sub
        End If
        ' Val returns 0 for an empty or non-numeric field, so both blank input and "0" are
        ' rejected as "no marks per sheet given".
        If Val(Text1(22).Text) = 0 Then
            Call MsgBox("Не заданны марки на лист.", MsgBoxStyle.Critical, "Марки")
            Exit Sub
        End If
        ' The four combo boxes on the acad form must each have a selection. The same line-type
        ' message is shown for whichever one is empty.
        If acad._Combo1_0.SelectedIndex < 0 Then
            Call MsgBox("Настройка графики. Не заданны типы линий.", vbCritical, "Настройка графики")
            Exit Sub
        End If
        If acad._Combo1_1.SelectedIndex < 0 Then
            Call MsgBox("Настройка графики. Не заданны типы линий.", vbCritical, "Настройка графики")
            Exit Sub
        End If
        If acad._Combo1_6.SelectedIndex < 0 Then
            Call MsgBox("Настройка графики. Не заданны типы линий.", vbCritical, "Настройка графики")
            Exit Sub
        End If
        If acad._Combo1_3.SelectedIndex < 0 Then
            Call MsgBox("Настройка графики. Не заданны типы линий.", vbCritical, "Настройка графики")
            Exit Sub
        End If

        Dim leaderDir, leaderShift As Short
        Dim leaderText, markText As String
        Dim parseState, ik, xx, ip As Short
        Dim sideFlagY, sideFlagX As Single
        Dim startColorCmd, colorCmd, u As String
        Dim savedVsho As Single
        Dim str_dim_prg As String
        Dim ig As Short
        Dim yValue As Single
        Dim tex As String
        Dim rc, ij As Short

        ' Each Combo1 item must contain the letter prefix in fact_m.Text2. Later code strips
        ' exactly Len(prefix) characters from the left of each item, so a mismatch here would give
        ' wrong numeric indexes.
        For ij = 1 To Combo1.Items.Count
            If InStr(1, Combo1.Items(ij - 1).ToString, fact_m.Text2.Text) = 0 Then
                Call MsgBox("Заданный буквенный индекс марки " & fact_m.Text2.Text & " отсутствует в марке " & Combo1.Items(ij - 1), MsgBoxStyle.Critical, "Марки")
                Exit Sub
            End If
        Next ij
        ipoz_respr = 0
        ' poiskm_2 runs only when Check6 is unchecked. The result is then judged by ipoi, where -1
        ' stops the handler.
        If Check6.Checked = False Then poiskm_2()
        If ipoi = -1 Then Exit Sub
        ' Characters 67 and 68 of sros(ipoi, 93) are read as a number. The values 1 and 2 mark the
        ' retaining-wall cases named in the messages, and for those a horizontal section through
        ' the wall is refused when Check4 is set.
        If Check4.Checked And (Val(Mid(sros(ipoi, 93), 67, 2)) = 1 Or Val(Mid(sros(ipoi, 93), 67, 2)) = 2) Then
            Call MsgBox("Для подпорной стены не предусмотрено горизонтальное сечение по вертикальной стенке.", MsgBoxStyle.Exclamation, "Направление разреза")
            Exit Sub
        End If
        ' For type 1 the section direction VrazTable(CfIndex, 1) must be non-zero, and for type 2
        ' it must not be 1. Otherwise the user is told to set a transverse section.
        If Val(Mid(sros(ipoi, 93), 67, 2)) = 1 And VrazTable(CfIndex, 1) = 0 Then
            Call MsgBox("Задайте для подпорной стены порперечный разрез.", MsgBoxStyle.Exclamation, "Направление разреза")
            Exit Sub
        End If
        If Val(Mid(sros(ipoi, 93), 67, 2)) = 2 And VrazTable(CfIndex, 1) = 1 Then
            Call MsgBox("Задайте для подпорной стены порперечный разрез.", MsgBoxStyle.Exclamation, "Направление разреза")
            Exit Sub
        End If
        ' When dsys6 is not 1, Form1.Timer15 is started and the loop below pumps Windows messages
        ' until something outside this method clears itimer15 from 1. Nothing in this handler
        ' changes itimer15, so it relies on that other code.
        If dsys6 <> 1 Then
            itimer15 = 1
            Form1.Timer15.Enabled = True
45611:
            ' DoEvents keeps the form responsive while the GoTo loop spins. Without it the timer
            ' event could never run, and the wait would never end.
            Application.DoEvents()
            If itimer15 = 1 Then GoTo 45611
        End If
        ' Switches the plan area from the Text3 box to Picture1 and puts the grid size CetIndex,
        ' in millimetres, into the frame caption.
        If Text3.Visible = True Then
            Frame5.Text = "План\Сечение - сетка" & Str(CetIndex) & " x" & Str(CetIndex) & " мм"
            Command21.Enabled = True
            Text3.Visible = False
            Picture1.Visible = True
        End If
        ' Command24 is clicked once, and then a second time if Text3's back colour is still not
        ' pure red. ColorTranslator.ToOle(Color.Red) is 255, so the second call depends on the
        ' state the first one left.
        Call Command24_Click(Command24, New System.EventArgs())
        If System.Drawing.ColorTranslator.ToOle(Text3.BackColor) <> 255 Then Call Command24_Click(Command24, New System.EventArgs())

        Call chistka()

        ' In the normal mode, every numeric index in Combo7 must match the numeric tail of some
        ' Combo1 item. With prefix "M", the item "M12" is cut to "12" and compared by Val with a
        ' Combo7 entry of "12".
        If Check6.Checked = False Then
            For ig = 0 To Combo7.Items.Count - 1
                ip = 0
                For ij = 0 To Combo1.Items.Count - 1
                    If Val(Microsoft.VisualBasic.Right(Combo1.Items(ij).ToString, Len(Combo1.Items(ij).ToString) - Len(fact_m.Text2.Text))) = Val(Combo7.Items(ig).ToString()) Then ip = 1
                Next ij
                If ip = 0 Then
                    Call MsgBox("Заданный цифровой индекс марки " & Format(Val(Combo7.Items(ig).ToString()), "0") & " отсутствует в списке марок.", MsgBoxStyle.Critical, "Марки")
                    Exit Sub
                End If
            Next ig
            ' ilsp2 bounds the drawing loop. In normal mode it runs through CfIndex, and with
            ' Check6 set it covers only index 1.
            ilsp2 = CfIndex
        Else
            ilsp2 = 1
        End If

        ilsp1 = 1

        ' rc and tex hold CfIndex and Text1(16).Text, because the loop overwrites CfIndex. They
        ' are written back at the bolt-count and scale exits and after the loop.
        rc = CfIndex
        tex = Text1(16).Text

        ' The bar maximum is CfIndex, which is also ilsp2 in normal mode, so the bar fills as
        ' IoIndex reaches ilsp2.
        ProgressBar1.Max = CfIndex

        ' Each pass either draws index IoIndex or skips it. A skip still calls obmen2 and then
        ' goes to label 720, where obmen2 is called again before the next index.
        For IoIndex = ilsp1 To ilsp2
            ' The last index is always drawn. Earlier ones are drawn only if prefix &
            ' Format(number) from Combo7 equals their Combo1 text. For example, prefix "M" with
            ' Combo7 "3" selects the item "M3".
            If IoIndex = ilsp2 Then GoTo 45346
            For ij = 1 To Combo7.Items.Count
                If fact_m.Text2.Text & Format(Val(Combo7.Items.Item(ij - 1)), "0") = Combo1.Items.Item(IoIndex - 1).ToString Then GoTo 45346
            Next ij
            Call obmen2()
            GoTo 720

45346:          CfIndex = IoIndex

            ' CrIndex and Cr2Index come from the section table for this entry. Cr2Index is negated
            ' when the direction is 0, and the same negation is applied again after the loop.
            CrIndex = VrazTable(CfIndex, 1)
            Cr2Index = VrazTable(CfIndex, 2)
            Text1(17).Text = Str(VrazTable(CfIndex, 2))
            If CrIndex = 0 Then Cr2Index = -Cr2Index

            ' CkplIndex becomes the last of columns 2..5 before the first SxTable value of 33000,
            ' with 1 as the floor. For example, values in columns 2 and 3 followed by 33000 in
            ' column 4 give 3.
            CkplIndex = 1
            For ij = 2 To 5
                If SxTable(CfIndex, ij) <> 33000 Then
                    CkplIndex = ij
                Else
                    Exit For
                End If
            Next ij

            ' CkpIndex counts the leading PxTable columns 1..6 that are not 33000. It stays 0 if
            ' column 1 already is 33000, and then every per-sub-column loop below is skipped.
            CkpIndex = 0
            For ij = 1 To 6
                If PxTable(CfIndex, ij) <> 33000 Then
                    CkpIndex = ij
                Else
                    Exit For
                End If
            Next ij

            ProgressBar1.Value = IoIndex
            ' The percentage is IoIndex / ilsp2 * 100, rounded by CShort. For example, 3 of 8
            ' gives 37.5, which rounds half to even as 38, and Str adds a leading space to give "
            ' 38%".
            Label23.Text = Str(CShort(IoIndex / ilsp2 * 100)) & "%"
            Label23.Refresh()

            ' Counts the BxTable bolt slots that are not 33000 in each sub-column. An odd count
            ' from 1 to 47 stops the handler with the even-count message, and CfIndex and
            ' Text1(16) are restored first. The count can be at most 48, so these two lists cover
            ' every odd count possible.
            For ij = 1 To CkpIndex
                yValue = 0
                For ig = 1 To 48
                    If BxTable(CfIndex, ij, ig) <> 33000 Then yValue = yValue + 1
                Next ig
                If yValue = 1 Or yValue = 3 Or yValue = 5 Or yValue = 7 Or yValue = 9 Or yValue = 11 Or yValue = 13 Or yValue = 15 Or yValue = 17 Or yValue = 19 Or yValue = 21 Or yValue = 23 Then
                    str_dim_prg = MsgBox("Количество болтов на каждом подколонике должно быть четным", MsgBoxStyle.Critical, "DWG Конструктор")
                    Text1(16).Text = tex : CfIndex = rc
                    Exit Sub
                End If
                If yValue = 25 Or yValue = 27 Or yValue = 29 Or yValue = 31 Or yValue = 33 Or yValue = 35 Or yValue = 37 Or yValue = 39 Or yValue = 41 Or yValue = 43 Or yValue = 45 Or yValue = 47 Then
                    str_dim_prg = MsgBox("Количество болтов на каждом подколонике должно быть четным", MsgBoxStyle.Critical, "DWG Конструктор")
                    Text1(16).Text = tex : CfIndex = rc
                    Exit Sub
                End If
            Next ij

            ' savedVsho keeps the incoming vsho. vsho is then divided by the old VscValue, and
            ' VscValue is set to 1, so within this pass the "/ VscValue" terms below divide by
            ' whatever value VscValue holds when they run.
            savedVsho = vsho
            vsho = vsho / VscValue
            VscValue = 1
            ' The "1/" prefix always contains a slash, so this branch is taken unless the scale is
            ' zero. VscValue1 is the number after the first slash. For example, Text1(15) =
            ' "50/100" gives "50/100" and then VscValue1 = 50, and u keeps "50/100".
            If InStr(1, "1/" & Text1(15).Text, "/") > 0 Then
                VscValue1 = Val(Microsoft.VisualBasic.Right("1/" & Text1(15).Text, Len("1/" & Text1(15).Text) - InStr(1, "1/" & Text1(15).Text, "/")))
                If VscValue1 = 0 Then GoTo 2391
                u = "1/" & Text1(15).Text
                u = Microsoft.VisualBasic.Right(u, Len(u) - InStr(1, u, "/"))
            Else
2391:               str_dim_prg = MsgBox("Не задан масштаб видового окна в пространстве модели для ростверка.", MsgBoxStyle.Exclamation, "DWG Конструктор")
                vsho = savedVsho
                Text1(16).Text = tex
                CfIndex = rc
                Exit Sub
            End If

            ' u must itself contain a second slash. For "50/100", _arrowSize becomes 100. A bare
            ' "50" has no slash in u and leads to the sub-column scale message, and that exit does
            ' not restore CfIndex or vsho.
            If InStr(1, u, "/") > 0 Then
                _arrowSize = Val(Microsoft.VisualBasic.Right(u, Len(u) - InStr(1, u, "/")))
                If _arrowSize = 0 Then GoTo 239
            Else
239:                str_dim_prg = MsgBox("Не задан масштаб видового окна в пространстве модели для подколонника.", MsgBoxStyle.Exclamation, "DWG Конструктор")
                Exit Sub
            End If
            Call obmen2()
            Call UpdateLabel5ColorCommand()
            If SysText1 = "" And SysText2 = "" And SysText3 = "" And SysText4 = "" Then GoTo 239
            vsho = vsho / VscValue
            ' UlString is started empty for this pass and UkString is the CR LF ending used after
            ' every command. The closing steps near the end rely on that two-character ending.
            UlString = "" : UkString = vbCrLf

            ' yValue is reused here as the cap height SyTable(CfIndex, 1). Y offsets inside the
            ' cap are taken from this top edge downward.
            yValue = SyTable(CfIndex, 1)

            ' After UpdateLabel1ColorCommand, sselt7 holds the colour command. It is saved in
            ' startColorCmd and usselt2 so the same colour can be set again after the centre-line
            ' and mark sections.
            Call UpdateLabel1ColorCommand()
            colorCmd = sselt7
            UlString = UlString & colorCmd & UkString
            startColorCmd = colorCmd
            usselt2 = colorCmd

            ' Sets the current linetype from acad.Combo1(1) and the lineweight from acad.Text2(1)
            ' for the outline that follows.
            UlString = UlString & "(setvar " & Chr(34) & "celtype" & Chr(34) & " " & Chr(34) & acad.Combo1(1).Text & Chr(34) & ")" & UkString
            UlString = UlString & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(1).Text & Chr(34) & " )" & UkString

            ' The script asks for the insertion point: the lower-left corner of the cap in normal
            ' mode, or the centre of the first cluster when Check6 is set. x1 and y1 take its
            ' coordinates, and every later point is written as (+ x1 dx) (+ y1 dy).
            If Check6.CheckState = 0 Then UlString = UlString & "( setq xy1 ( getpoint " & Chr(34) & "Укажите точку вставки: левый нижний угол ростверка:" & Chr(34) & " ))" & UkString
            If Check6.CheckState = 1 Then UlString = UlString & "( setq xy1 ( getpoint " & Chr(34) & "Укажите точку вставки: центр первого куста:" & Chr(34) & " ))" & UkString 'для куста
            UlString = UlString & "( setq x1  ( car xy1))" & UkString
            UlString = UlString & "( setq y1  ( cadr xy1))" & UkString

            ' Object snap is turned off so scripted points are not pulled to nearby geometry. The
            ' user's pickbox size is kept in the LISP variable x2 and set to 1, and it is put back
            ' from x2 near the end of the script.
            UlString = UlString & "(command " & Chr(34) & "_osnap" & Chr(34) & " " & Chr(34) & "_non" & Chr(34) & ")" & UkString
            UlString = UlString & "( setq x2 ( getvar " & Chr(34) & "pickbox" & Chr(34) & " ))" & UkString
            UlString = UlString & "(setvar " & Chr(34) & "pickbox" & Chr(34) & " " & "1 )" & UkString

            ' The cluster mode hands drawing to kusti and then jumps straight to the file-writing
            ' step, skipping all per-entry drawing below.
            If Check6.CheckState = 1 Then
                Call kusti()
                GoTo 34532
            End If

502:            v1_trans = yValue
            ' v1_trans gets the cap height before proc1 runs. The label above this line is also
            ' the target of later jumps back to the drawing start.
            Call proc1()
            If dsys6 <> 1 Then GoTo 239

            ' usss1 is called and usselt4 is appended, then the lineweight is set to 0 for the
            ' bolt circles and hatches.
            Call usss1()
            UlString = UlString & usselt4 & UkString
            UlString = UlString & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " )" & UkString

            '-----------Подколонники болты------------
            For ij = 1 To CkpIndex
                ' Draws each bolt of sub-column ij until the first 33000 slot. The centre x is
                ' KTable5 + PxTable/2 + BxTable, and the centre y is yValue - (KTable7 + PyTable/2
                ' + ByTable). For example, 300 + 450 - 150 = 600 and 2400 - (300 + 450 + 200) =
                ' 1450. With VscValue1 = 50 and VscValue = 1, the radius is 25.
                For ig = 1 To 48
                    If BxTable(CfIndex, ij, ig) = 33000 Then Exit For
                    UlString = UlString & "(command " & Chr(34) & "_circle" & Chr(34)
                    UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ij) + PxTable(CfIndex, ij) / 2 + BxTable(CfIndex, ij, ig)) / VscValue), "0") & ") (+ y1 " & Format(((yValue - (KTable7(CfIndex, ij) + PyTable(CfIndex, ij) / 2 + ByTable(CfIndex, ij, ig))) / VscValue), "0") & ")) " & Format((VscValue1 / VscValue / 2), "0") & UkString

                    ' overX and overY are the amounts by which a bolt lies beyond the sub-column
                    ' half-size. They widen the zoom window below so that bolts outside the
                    ' sub-column are framed too.
                    If Math.Abs(BxTable(CfIndex, ij, ig)) > (PxTable(CfIndex, ij) / 2) Then overX = Math.Abs(BxTable(CfIndex, ij, ig)) - PxTable(CfIndex, ij) / 2
                    If Math.Abs(ByTable(CfIndex, ij, ig)) > (PyTable(CfIndex, ij) / 2) Then overY = Math.Abs(ByTable(CfIndex, ij, ig)) - PyTable(CfIndex, ij) / 2

                    ' The circle's (command form is left open at the end of the circle text. The
                    ' zoom window text is added to it and closed with the final parenthesis, so
                    ' the circle and the window zoom run in one AutoLISP command call.
                    UlString = UlString & Chr(34) & "_zoom" & Chr(34) & " " & Chr(34) & "_w" & Chr(34)
                    UlString = UlString & " (list (+ x1 " & Format((KTable5(CfIndex, ij) - overX - VscValue1 / VscValue), "0") & ") (+ y1 " & Format((yValue - KTable7(CfIndex, ij) + overY + VscValue1 / VscValue), "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format((KTable6(CfIndex, ij) + overX + VscValue1 / VscValue), "0") & ") (+ y1 " & Format((yValue - KTable8(CfIndex, ij) - overY - VscValue1 / VscValue), "0") & ")))" & UkString
                    ' Hatches each bolt with the pattern named in acad.Text4, at scale 0.1 and
                    ' angle 0. The pick point is the bolt centre moved one radius to the left.
                    UlString = UlString & "(command " & Chr(34) & "_hatch" & Chr(34) & " " & Chr(34) & "" & acad.Text4.Text & Chr(34) & " " & Chr(34) & "0.1" & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " (list (+ x1 " & Format((((KTable5(CfIndex, ij) + PxTable(CfIndex, ij) / 2 + BxTable(CfIndex, ij, ig)) / VscValue) - VscValue1 / VscValue / 2), "0") & ") (+ y1 " & Format(((yValue - (KTable7(CfIndex, ij) + PyTable(CfIndex, ij) / 2 + ByTable(CfIndex, ij, ig))) / VscValue), "0") & ")) " & Chr(34) & Chr(34) & ")" & UkString
                Next ig
            Next ij

            If dsys5 <> 5 Then GoTo 239

            ' The lineweight is raised to 0.4 before proc2 runs.
            UlString = UlString & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & "0.4" & Chr(34) & " )" & UkString
            Call proc2()
            If dsys4 <> 4 Or dsys7 <> 4 And Math.Abs(Minute(ttime) - Minute(TimeOfDay)) > 2 Then GoTo 502

            '-------------Подколонники размеры-------------
            sideFlagX = 0

            ' Dimension lines use the lineweight in acad.Text2(8) until the centre-line section
            ' changes it.
            UlString = UlString & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(8).Text & Chr(34) & " )" & UkString

            ' For each sub-column, two horizontal dimensions run from its centre line to its left
            ' edge (KTable5) and to its right edge (KTable6), below the cap at VshValue. For
            ' example, with VscValue1 = 50 and VscValue = 1, VshValue is -1000.
            For ij = 1 To CkpIndex
                VshValue = -20 * VscValue1 / VscValue
                UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
                UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ij) + PxTable(CfIndex, ij) / 2) / VscValue), "0") & ") (+ y1 " & Format((VshValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ij)) / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - KTable8(CfIndex, ij)) / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ij) + PxTable(CfIndex, ij) / 2) / VscValue), "0") & ") (+ y1 " & Format((VshValue), "0") & ")))" & UkString

                UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
                UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ij) + PxTable(CfIndex, ij) / 2) / VscValue), "0") & ") (+ y1 " & Format((VshValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format(((KTable6(CfIndex, ij)) / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - KTable8(CfIndex, ij)) / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ij) + PxTable(CfIndex, ij) / 2) / VscValue), "0") & ") (+ y1 " & Format((VshValue), "0") & ")))" & UkString

                ' sideFlagX records whether any sub-column centre is off the cap centre. For
                ' example, KTable5 = 300 and PxTable = 900 give 750, while SxTable = 2400 gives
                ' 1200, so the flag is set.
                If KTable5(CfIndex, ij) + PxTable(CfIndex, ij) / 2 <> SxTable(CfIndex, 1) / 2 Then sideFlagX = 1
            Next ij

            ' When a sub-column is off-centre, one more tier, 10 scaled units lower, gives the
            ' distance from the cap centre to each sub-column centre. The text sits midway between
            ' them.
            If sideFlagX = 1 Then
                For ij = 1 To CkpIndex
                    UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
                    UlString = UlString & " (list (+ x1 " & Format(((SxTable(CfIndex, 1) / 2) / VscValue), "0") & ") (+ y1 " & Format((VshValue - 10 * VscValue1 / VscValue), "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ij) + PxTable(CfIndex, ij) / 2) / VscValue), "0") & ") (+ y1 " & Format((VshValue - 10 * VscValue1 / VscValue), "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format(((SxTable(CfIndex, 1) / 2 + (KTable5(CfIndex, ij) + PxTable(CfIndex, ij) / 2 - SxTable(CfIndex, 1) / 2) / 2) / VscValue), "0") & ") (+ y1 " & Format((VshValue - 10 * VscValue1 / VscValue), "0") & ")))" & UkString
                Next ij
            End If
            ' The next free tier is 20 scaled units lower if the offset tier was used, otherwise
            ' 10. With a scale of 50, that is -2000 or -1500.
            If sideFlagX = 1 Then VshValue = VshValue - 20 * VscValue1 / VscValue Else VshValue = VshValue - 10 * VscValue1 / VscValue

            '-------------Стены подколонников---------
            If (Val(SxTable(CfIndex, 1)) > 2100 Or Val(SyTable(CfIndex, 1)) > 2100) And dsyss <> Val(SysText99) And (dsyss + 1 <> Val(SysText99)) And (dsyss - 1 <> Val(SysText99)) Then GoTo 502

            sideFlagY = 0
            ' This repeats the width dimensions in the vertical direction, left of the cap at
            ' VshValue2. Each sub-column gets dimensions from its centre to its KTable7 and
            ' KTable8 edges, measured down from the cap top SyTable(CfIndex, 1).
            For ij = 1 To CkpIndex
                VshValue2 = -20 * VscValue1 / VscValue
                UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
                UlString = UlString & " (list (+ x1 " & Format((VshValue2), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ij) + PyTable(CfIndex, ij) / 2)) / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ij)) / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - KTable7(CfIndex, ij)) / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format((VshValue2), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ij) + PyTable(CfIndex, ij) / 4)) / VscValue), "0") & ")))" & UkString

                UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
                UlString = UlString & " (list (+ x1 " & Format((VshValue2), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ij) + PyTable(CfIndex, ij) / 2)) / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ij)) / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - KTable8(CfIndex, ij)) / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format((VshValue2), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable8(CfIndex, ij) - PyTable(CfIndex, ij) / 4)) / VscValue), "0") & ")))" & UkString
                ' sideFlagY works like sideFlagX but compares each sub-column's vertical centre
                ' with half the cap height.
                If KTable7(CfIndex, ij) + PyTable(CfIndex, ij) / 2 <> SyTable(CfIndex, 1) / 2 Then sideFlagY = 1
            Next ij
            If sideFlagY = 1 Then
                For ij = 1 To CkpIndex
                    UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
                    UlString = UlString & " (list (+ x1 " & Format((VshValue2 - 10 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1)) / 2 / VscValue), "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format((VshValue2 - 10 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ij) + PyTable(CfIndex, ij) / 2)) / VscValue), "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format((VshValue2 - 10 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (SyTable(CfIndex, 1) / 2 + (KTable7(CfIndex, ij) + PyTable(CfIndex, ij) / 2 - SyTable(CfIndex, 1) / 2) / 2)) / VscValue), "0") & ")))" & UkString
                Next ij
            End If
            ' VshValue2 moves 20 or 10 scaled units further left depending on whether the offset
            ' tier was drawn.
            If sideFlagY = 1 Then VshValue2 = VshValue2 - 20 * VscValue1 / VscValue Else VshValue2 = VshValue2 - 10 * VscValue1 / VscValue

            ' Two dimensions from the centre of the step CkplIndex to its KTable1 and KTable2
            ' edges, on the current bottom tier.
            UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
            UlString = UlString & " (list (+ x1 " & Format(((KTable1(CfIndex, CkplIndex) + SxTable(CfIndex, CkplIndex) / 2) / VscValue), "0") & ") (+ y1 " & Format((VshValue), "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format(((KTable1(CfIndex, CkplIndex)) / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - KTable4(CfIndex, CkplIndex)) / VscValue), "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format(((KTable1(CfIndex, CkplIndex) + SxTable(CfIndex, CkplIndex) / 2) / VscValue), "0") & ") (+ y1 " & Format((VshValue), "0") & ")))" & UkString

            UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
            UlString = UlString & " (list (+ x1 " & Format(((KTable1(CfIndex, CkplIndex) + SxTable(CfIndex, CkplIndex) / 2) / VscValue), "0") & ") (+ y1 " & Format((VshValue), "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format(((KTable2(CfIndex, CkplIndex)) / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - KTable4(CfIndex, CkplIndex)) / VscValue), "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format(((KTable1(CfIndex, CkplIndex) + SxTable(CfIndex, CkplIndex) / 2) / VscValue), "0") & ") (+ y1 " & Format((VshValue), "0") & ")))" & UkString

            ' Chains the step edges: each pair of neighbouring steps gets a dimension between
            ' their KTable1 edges and another between their KTable2 edges, with the text at the
            ' midpoint. With CkplIndex = 1 there are no neighbours and nothing is added.
            For ij = 1 To CkplIndex - 1
                UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
                UlString = UlString & " (list (+ x1 " & Format(((KTable1(CfIndex, ij + 1)) / VscValue), "0") & ") (+ y1 " & Format((VshValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format(((KTable1(CfIndex, ij)) / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - KTable4(CfIndex, ij)) / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format(((KTable1(CfIndex, ij) + (KTable1(CfIndex, ij + 1) - KTable1(CfIndex, ij)) / 2) / VscValue), "0") & ") (+ y1 " & Format((VshValue), "0") & ")))" & UkString

                UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
                UlString = UlString & " (list (+ x1 " & Format(((KTable2(CfIndex, ij + 1)) / VscValue), "0") & ") (+ y1 " & Format((VshValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format(((KTable2(CfIndex, ij)) / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - KTable4(CfIndex, ij)) / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format(((KTable2(CfIndex, ij + 1) + (KTable2(CfIndex, ij) - KTable2(CfIndex, ij + 1)) / 2) / VscValue), "0") & ") (+ y1 " & Format((VshValue), "0") & ")))" & UkString
            Next ij

            ' The overall width from KTable1 to KTable2 of step 1 goes one tier lower, below every
            ' chained dimension.
            VshValue = VshValue - 10 * VscValue1 / VscValue

            UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
            UlString = UlString & " (list (+ x1 " & Format(((KTable1(CfIndex, 1)) / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - KTable4(CfIndex, 1)) / VscValue), "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format(((KTable2(CfIndex, 1)) / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - KTable4(CfIndex, 1)) / VscValue), "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format(((KTable1(CfIndex, 1) + SxTable(CfIndex, 1) / 2) / VscValue), "0") & ") (+ y1 " & Format((VshValue), "0") & ")))" & UkString

            ' The same step dimensions in the vertical direction, using KTable3 and KTable4
            ' measured from the cap top, placed at VshValue2.
            UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
            UlString = UlString & " (list (+ x1 " & Format((VshValue2), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable3(CfIndex, CkplIndex) + SyTable(CfIndex, CkplIndex) / 2)) / VscValue), "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format(((KTable1(CfIndex, CkplIndex)) / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - KTable3(CfIndex, CkplIndex)) / VscValue), "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format((VshValue2), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable3(CfIndex, CkplIndex) + SyTable(CfIndex, CkplIndex) / 4)) / VscValue), "0") & ")))" & UkString

            UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
            UlString = UlString & " (list (+ x1 " & Format((VshValue2), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable3(CfIndex, CkplIndex) + SyTable(CfIndex, CkplIndex) / 2)) / VscValue), "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format(((KTable1(CfIndex, CkplIndex)) / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - KTable4(CfIndex, CkplIndex)) / VscValue), "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format((VshValue2), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable4(CfIndex, CkplIndex) - SyTable(CfIndex, CkplIndex) / 4)) / VscValue), "0") & ")))" & UkString

            For ij = 1 To CkplIndex - 1
                UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
                UlString = UlString & " (list (+ x1 " & Format((VshValue2), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - KTable3(CfIndex, ij + 1)) / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format(((KTable1(CfIndex, CkplIndex)) / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - KTable3(CfIndex, ij)) / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format((VshValue2), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable3(CfIndex, ij) + (KTable3(CfIndex, ij + 1) - KTable3(CfIndex, ij)) / 2)) / VscValue), "0") & ")))" & UkString

                UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
                UlString = UlString & " (list (+ x1 " & Format((VshValue2), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - KTable4(CfIndex, ij + 1)) / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format(((KTable1(CfIndex, CkplIndex)) / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - KTable4(CfIndex, ij)) / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format((VshValue2), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable4(CfIndex, ij) - (KTable4(CfIndex, ij) - KTable4(CfIndex, ij + 1)) / 2)) / VscValue), "0") & ")))" & UkString
            Next ij
            ' The overall height of step 1 goes on a new tier further left. Its text position is
            ' built from KTable3 plus half the cap height.
            VshValue2 = VshValue2 - 10 * VscValue1 / VscValue

            UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
            UlString = UlString & " (list (+ x1 " & Format(((KTable1(CfIndex, 1)) / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - KTable4(CfIndex, 1)) / VscValue), "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format(((KTable1(CfIndex, CkplIndex)) / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - KTable3(CfIndex, 1)) / VscValue), "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format((VshValue2), "0") & ") (+ y1 " & Format(((KTable3(CfIndex, 1) + SyTable(CfIndex, 1) / 2) / VscValue), "0") & ")))" & UkString

            '-------------Прикол для болтов-------------
            VshValue3 = SyTable(CfIndex, 1) / VscValue + 10 * VscValue1 / VscValue
            For ig = 1 To CkpIndex
                ip = 1
9375:
                Do While ip <= 48
                    If BxTable(CfIndex, ig, ip) = 33000 Then Exit Do
                    ' ip always stays odd, from 1 up to 47, so ip+1 never goes past slot 48 inside
                    ' the loop.
                    If BxTable(CfIndex, ig, ip) = BxTable(CfIndex, ig, ip + 1) And ByTable(CfIndex, ig, ip) = ByTable(CfIndex, ig, ip + 1) Then
                        ip = ip + 2
                    Else
                        If ByTable(CfIndex, ig, ip) = ByTable(CfIndex, ig, ip + 1) Then
                            ' A same-height pair is skipped if an earlier pair has the same or
                            ' mirrored x values. For example, after (-150, 200) and (150, 200),
                            ' the pair (-150, -200) and (150, -200) matches xx = 1 and is not
                            ' dimensioned again. The GoTo restarts the Do loop with the new ip.
                            For xx = 1 To ip - 2 Step 2
                                If (BxTable(CfIndex, ig, ip) = BxTable(CfIndex, ig, xx) Or BxTable(CfIndex, ig, ip) = -BxTable(CfIndex, ig, xx)) And (BxTable(CfIndex, ig, ip + 1) = BxTable(CfIndex, ig, xx + 1) Or BxTable(CfIndex, ig, ip + 1) = -BxTable(CfIndex, ig, xx + 1)) Then
                                    ip = ip + 2
                                    GoTo 9375
                                End If
                            Next xx
                            ' Dimensions each bolt of the pair to the midpoint between them. If
                            ' the two x values differ in size, one more tier dimensions that
                            ' midpoint against the cap centre.
                            VshValue3 = VshValue3 + 10 * VscValue1 / VscValue
                            UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
                            UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ig) + PxTable(CfIndex, ig) / 2 + BxTable(CfIndex, ig, ip + 1) / 2 + BxTable(CfIndex, ig, ip) / 2) / VscValue), "0") & ") (+ y1 " & Format((VshValue3), "0") & "))"
                            UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ig) + PxTable(CfIndex, ig) / 2 + BxTable(CfIndex, ig, ip)) / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ig) + PyTable(CfIndex, ig) / 2 + ByTable(CfIndex, ig, ip))) / VscValue), "0") & "))"
                            UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ig) + PxTable(CfIndex, ig) / 2 + BxTable(CfIndex, ig, ip) + (BxTable(CfIndex, ig, ip + 1) - BxTable(CfIndex, ig, ip)) / 4) / VscValue), "0") & ") (+ y1 " & Format((VshValue3), "0") & ")))" & UkString

                            UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
                            UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ig) + PxTable(CfIndex, ig) / 2 + BxTable(CfIndex, ig, ip + 1) / 2 + BxTable(CfIndex, ig, ip) / 2) / VscValue), "0") & ") (+ y1 " & Format((VshValue3), "0") & "))"
                            UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ig) + PxTable(CfIndex, ig) / 2 + BxTable(CfIndex, ig, ip + 1)) / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ig) + PyTable(CfIndex, ig) / 2 + ByTable(CfIndex, ig, ip + 1))) / VscValue), "0") & "))"
                            UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ig) + PxTable(CfIndex, ig) / 2 + BxTable(CfIndex, ig, ip + 1) + (BxTable(CfIndex, ig, ip) - BxTable(CfIndex, ig, ip + 1)) / 4) / VscValue), "0") & ") (+ y1 " & Format((VshValue3), "0") & ")))" & UkString
                            If Math.Abs(BxTable(CfIndex, ig, ip)) <> Math.Abs(BxTable(CfIndex, ig, ip + 1)) Then
                                VshValue3 = VshValue3 + 10 * VscValue1 / VscValue
                                UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
                                UlString = UlString & " (list (+ x1 " & Format(((SxTable(CfIndex, 1) / 2) / VscValue), "0") & ") (+ y1 " & Format((VshValue3), "0") & "))"
                                UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ig) + PxTable(CfIndex, ig) / 2 + BxTable(CfIndex, ig, ip + 1) / 2 + BxTable(CfIndex, ig, ip) / 2) / VscValue), "0") & ") (+ y1 " & Format((VshValue3), "0") & "))"
                                UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ig) + PxTable(CfIndex, ig) / 2 + BxTable(CfIndex, ig, ip + 1) / 4 + BxTable(CfIndex, ig, ip) / 4) / VscValue), "0") & ") (+ y1 " & Format((VshValue3), "0") & ")))" & UkString
                            End If
                        Else
                            ' A pair at different heights gets one dimension from the cap centre
                            ' to the bolt x. It is skipped when the bolt x is 0 or lies on the cap
                            ' centre within 0.001.
                            If BxTable(CfIndex, ig, ip) = 0 Then GoTo 850
                            VshValue3 = VshValue3 + 10 * VscValue1 / VscValue
                            If ip > 1 Then
                                ' When the previous slot's y has the other sign, the tier step
                                ' just taken is undone, so bolts on opposite sides share a tier.
                                If Math.Sign(ByTable(CfIndex, ig, ip - 1)) <> Math.Sign(ByTable(CfIndex, ig, ip)) Then VshValue3 = VshValue3 - 10 * VscValue1 / VscValue
                            End If
                            If Math.Abs(SxTable(CfIndex, 1) / 2 / VscValue - (KTable5(CfIndex, ig) + PxTable(CfIndex, ig) / 2 + BxTable(CfIndex, ig, ip)) / VscValue) < 0.001 Then GoTo 850

                            ' The second extension point is taken at whichever of the two bolt
                            ' heights is lower on the sheet, so the dimension meets the bolt
                            ' nearer the tier.
                            If ByTable(CfIndex, ig, ip) > ByTable(CfIndex, ig, ip + 1) Then
                                UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
                                UlString = UlString & " (list (+ x1 " & Format(((SxTable(CfIndex, 1) / 2) / VscValue), "0") & ") (+ y1 " & Format((VshValue3), "0") & "))"
                                UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ig) + PxTable(CfIndex, ig) / 2 + BxTable(CfIndex, ig, ip)) / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ig) + PyTable(CfIndex, ig) / 2 + ByTable(CfIndex, ig, ip + 1))) / VscValue), "0") & "))"
                            Else
                                UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
                                UlString = UlString & " (list (+ x1 " & Format(((SxTable(CfIndex, 1) / 2) / VscValue), "0") & ") (+ y1 " & Format((VshValue3), "0") & "))"
                                UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ig) + PxTable(CfIndex, ig) / 2 + BxTable(CfIndex, ig, ip)) / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ig) + PyTable(CfIndex, ig) / 2 + ByTable(CfIndex, ig, ip))) / VscValue), "0") & "))"
                            End If
                            UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ig) + PxTable(CfIndex, ig) / 2 + BxTable(CfIndex, ig, ip + 1) / 2) / VscValue), "0") & ") (+ y1 " & Format((VshValue3), "0") & ")))" & UkString
850:
                        End If
                        ip = ip + 2
                        If ip > 48 Then Exit Do
                    End If
                Loop
            Next ig

            ' The same pair logic for vertical spacings, on tiers right of the cap that start 10
            ' scaled units beyond SxTable(CfIndex, 1). Here x and y swap roles and VshValue4 holds
            ' the tier.
            VshValue4 = SxTable(CfIndex, 1) / VscValue + 10 * VscValue1 / VscValue
            For ig = 1 To CkpIndex
                ip = 1
9376:
                Do While ip <= 48
                    If BxTable(CfIndex, ig, ip) = 33000 Then Exit Do
                    If BxTable(CfIndex, ig, ip) = BxTable(CfIndex, ig, ip + 1) And ByTable(CfIndex, ig, ip) = ByTable(CfIndex, ig, ip + 1) Then
                        ip = ip + 2
                    Else
                        ' A same-x pair is skipped when an earlier pair has equal or mirrored y
                        ' values. Otherwise each bolt is dimensioned to the vertical midpoint, and
                        ' that midpoint is dimensioned to the cap centre line when the two y
                        ' values differ in size.
                        If BxTable(CfIndex, ig, ip) = BxTable(CfIndex, ig, ip + 1) Then
                            For xx = 1 To ip - 2 Step 2
                                If (ByTable(CfIndex, ig, ip) = ByTable(CfIndex, ig, xx) Or ByTable(CfIndex, ig, ip) = -ByTable(CfIndex, ig, xx)) And (ByTable(CfIndex, ig, ip + 1) = ByTable(CfIndex, ig, xx + 1) Or ByTable(CfIndex, ig, ip + 1) = -ByTable(CfIndex, ig, xx + 1)) Then
                                    ip = ip + 2
                                    GoTo 9376
                                End If
                            Next xx
                            VshValue4 = VshValue4 + 10 * VscValue1 / VscValue
                            UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
                            UlString = UlString & " (list (+ x1 " & Format((VshValue4), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ig) + PyTable(CfIndex, ig) / 2 + ByTable(CfIndex, ig, ip + 1) / 2 + ByTable(CfIndex, ig, ip) / 2)) / VscValue), "0") & "))"
                            UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ig) + PxTable(CfIndex, ig) / 2 + BxTable(CfIndex, ig, ip)) / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ig) + PyTable(CfIndex, ig) / 2 + ByTable(CfIndex, ig, ip))) / VscValue), "0") & "))"
                            UlString = UlString & " (list (+ x1 " & Format((VshValue4), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ig) + PyTable(CfIndex, ig) / 2 + ByTable(CfIndex, ig, ip) + (ByTable(CfIndex, ig, ip + 1) - ByTable(CfIndex, ig, ip)) / 4)) / VscValue), "0") & ")))" & UkString

                            UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
                            UlString = UlString & " (list (+ x1 " & Format((VshValue4), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ig) + PyTable(CfIndex, ig) / 2 + ByTable(CfIndex, ig, ip + 1) / 2 + ByTable(CfIndex, ig, ip) / 2)) / VscValue), "0") & "))"
                            UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ig) + PxTable(CfIndex, ig) / 2 + BxTable(CfIndex, ig, ip)) / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ig) + PyTable(CfIndex, ig) / 2 + ByTable(CfIndex, ig, ip + 1))) / VscValue), "0") & "))"
                            UlString = UlString & " (list (+ x1 " & Format((VshValue4), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ig) + PyTable(CfIndex, ig) / 2 + ByTable(CfIndex, ig, ip + 1) + (ByTable(CfIndex, ig, ip) - ByTable(CfIndex, ig, ip + 1)) / 4)) / VscValue), "0") & ")))" & UkString
                            If Math.Abs(ByTable(CfIndex, ig, ip)) <> Math.Abs(ByTable(CfIndex, ig, ip + 1)) Then
                                VshValue4 = VshValue4 + 10 * VscValue1 / VscValue
                                UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
                                UlString = UlString & " (list (+ x1 " & Format((VshValue4), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) / 2) / VscValue), "0") & "))"
                                UlString = UlString & " (list (+ x1 " & Format((VshValue4), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ig) + PyTable(CfIndex, ig) / 2 + ByTable(CfIndex, ig, ip + 1) / 2 + ByTable(CfIndex, ig, ip) / 2)) / VscValue), "0") & "))"
                                UlString = UlString & " (list (+ x1 " & Format((VshValue4), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ig) + PyTable(CfIndex, ig) / 2 + ByTable(CfIndex, ig, ip + 1) / 4 + ByTable(CfIndex, ig, ip) / 4)) / VscValue), "0") & ")))" & UkString
                            End If
                        Else
                            ' A pair with differing x gets one vertical dimension from the cap
                            ' centre line. It is skipped when y is 0 or when the chosen bolt
                            ' height is within 0.001 of half the cap height.
                            If ByTable(CfIndex, ig, ip) = 0 Then GoTo 375
                            VshValue4 = VshValue4 + 10 * VscValue1 / VscValue
                            If ip > 1 Then
                                If Math.Sign(ByTable(CfIndex, ig, ip - 1)) <> Math.Sign(ByTable(CfIndex, ig, ip)) Then VshValue4 = VshValue4 - 10 * VscValue1 / VscValue
                            End If
                            If BxTable(CfIndex, ig, ip) > BxTable(CfIndex, ig, ip + 1) Then
                                If Math.Abs(SyTable(CfIndex, 1) / 2 / VscValue - (SyTable(CfIndex, 1) - (KTable7(CfIndex, ig) + PyTable(CfIndex, ig) / 2 + ByTable(CfIndex, ig, ip + 1))) / VscValue) < 0.001 Then GoTo 375
                                UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
                                UlString = UlString & " (list (+ x1 " & Format((VshValue4), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) / 2) / VscValue), "0") & "))"
                                UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ig) + PxTable(CfIndex, ig) / 2 + BxTable(CfIndex, ig, ip)) / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ig) + PyTable(CfIndex, ig) / 2 + ByTable(CfIndex, ig, ip + 1))) / VscValue), "0") & "))"
                            Else
                                If Math.Abs(SyTable(CfIndex, 1) / 2 / VscValue - (SyTable(CfIndex, 1) - (KTable7(CfIndex, ig) + PyTable(CfIndex, ig) / 2 + ByTable(CfIndex, ig, ip))) / VscValue) < 0.001 Then GoTo 375
                                UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
                                UlString = UlString & " (list (+ x1 " & Format((VshValue4), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) / 2) / VscValue), "0") & "))"
                                UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ig) + PxTable(CfIndex, ig) / 2 + BxTable(CfIndex, ig, ip + 1)) / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ig) + PyTable(CfIndex, ig) / 2 + ByTable(CfIndex, ig, ip))) / VscValue), "0") & "))"
                            End If
                            UlString = UlString & " (list (+ x1 " & Format((VshValue4), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) / 2 - (KTable7(CfIndex, ig) + PyTable(CfIndex, ig) / 2 + ByTable(CfIndex, ig, ip) - SyTable(CfIndex, 1) / 2) / 2) / VscValue), "0") & ")))" & UkString
375:
                        End If
                        ip = ip + 2
                        If ip > 48 Then Exit Do
                    End If
                Loop
            Next ig

            ' Up to two OxTable entries per sub-column are read, and an entry whose absolute value
            ' is 33000 is absent. For each entry, vsho becomes OsTable divided by VscValue and
            ' shifts the points below. When OoTable is 33000 the shift is vertical, otherwise it
            ' is horizontal.
            For ij = 1 To CkpIndex
                For ik = 1 To 2
                    If Math.Abs(OxTable(CfIndex, ij, ik)) = 33000 Then GoTo 848
                    vsho = OsTable(CfIndex, ij, ik) / VscValue
                    If OoTable(CfIndex, ij, ik) = 33000 Then
                        ' Vertical-shift case: an x dimension from the cap centre on the top tier,
                        ' unless OxTable is 0. Then two y dimensions on the right tier for the
                        ' OyTable points on both sides of the sub-column centre, each lowered by
                        ' vsho.
                        If OxTable(CfIndex, ij, ik) = 0 Then GoTo 275
                        VshValue3 = VshValue3 + 10 * VscValue1 / VscValue
                        UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
                        UlString = UlString & " (list (+ x1 " & Format(((SxTable(CfIndex, 1) / 2) / VscValue), "0") & ") (+ y1 " & Format((VshValue3), "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ij) + PxTable(CfIndex, ij) / 2 + OxTable(CfIndex, ij, ik)) / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ij) + PyTable(CfIndex, ij) / 2 - OyTable(CfIndex, ij, ik))) / VscValue - vsho), "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ij) + PxTable(CfIndex, ij) / 2 + OxTable(CfIndex, ij, ik) / 2) / VscValue), "0") & ") (+ y1 " & Format((VshValue3), "0") & ")))" & UkString
275:                        VshValue4 = VshValue4 + 10 * VscValue1 / VscValue
                        UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
                        UlString = UlString & " (list (+ x1 " & Format((VshValue4), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ij) + PyTable(CfIndex, ij) / 2)) / VscValue - vsho), "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ij) + PxTable(CfIndex, ij) / 2 + OxTable(CfIndex, ij, ik)) / VscValue + 2 * VscValue1 / VscValue * 0.8), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ij) + PyTable(CfIndex, ij) / 2 + OyTable(CfIndex, ij, ik))) / VscValue - vsho), "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format((VshValue4), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ij) + PyTable(CfIndex, ij) / 2 + OyTable(CfIndex, ij, ik) / 2)) / VscValue - vsho), "0") & ")))" & UkString

                        UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
                        UlString = UlString & " (list (+ x1 " & Format((VshValue4), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ij) + PyTable(CfIndex, ij) / 2)) / VscValue - vsho), "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ij) + PxTable(CfIndex, ij) / 2 + OxTable(CfIndex, ij, ik)) / VscValue + 2 * VscValue1 / VscValue * 0.8), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ij) + PyTable(CfIndex, ij) / 2 - OyTable(CfIndex, ij, ik))) / VscValue - vsho), "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format((VshValue4), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ij) + PyTable(CfIndex, ij) / 2 - OyTable(CfIndex, ij, ik) / 2)) / VscValue - vsho), "0") & ")))" & UkString
                        ' With no shift, no dimension from the cap centre line is needed, so the
                        ' entry ends here. Otherwise one more right-tier dimension measures the
                        ' shift vsho itself.
                        If vsho = 0 Then GoTo 847

                        VshValue4 = VshValue4 + 10 * VscValue1 / VscValue
                        UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
                        UlString = UlString & " (list (+ x1 " & Format((VshValue4), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) / 2) / VscValue), "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format((VshValue4), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ij) + PyTable(CfIndex, ij) / 2)) / VscValue - vsho), "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format((VshValue4), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ij) + PyTable(CfIndex, ij) / 2)) / VscValue - vsho / 2), "0") & ")))" & UkString
                        GoTo 848
                    End If
                    ' Horizontal-shift case: a y dimension from the cap centre line, unless
                    ' OyTable is 0. Then two x dimensions on the top tier from the shifted
                    ' sub-column centre to the OxTable points on both sides, raised 1.6 scaled
                    ' units so they clear the point.
                    If OyTable(CfIndex, ij, ik) = 0 Then GoTo 745
                    VshValue4 = VshValue4 + 10 * VscValue1 / VscValue
                    UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
                    UlString = UlString & " (list (+ x1 " & Format((VshValue4), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) / 2) / VscValue), "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ij) + PxTable(CfIndex, ij) / 2 - OxTable(CfIndex, ij, ik)) / VscValue + vsho), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ij) + PyTable(CfIndex, ij) / 2 + OyTable(CfIndex, ij, ik))) / VscValue), "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format((VshValue4), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) / 2 - (KTable7(CfIndex, ij) + PyTable(CfIndex, ij) / 2 + OyTable(CfIndex, ij, ik) - SyTable(CfIndex, 1) / 2) / 2) / VscValue), "0") & ")))" & UkString
745:                    VshValue3 = VshValue3 + 10 * VscValue1 / VscValue
                    UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
                    UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ij) + PxTable(CfIndex, ij) / 2) / VscValue + vsho), "0") & ") (+ y1 " & Format((VshValue3), "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ij) + PxTable(CfIndex, ij) / 2 + OxTable(CfIndex, ij, ik)) / VscValue + vsho), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ij) + PyTable(CfIndex, ij) / 2 + OyTable(CfIndex, ij, ik))) / VscValue + 2 * VscValue1 / VscValue * 0.8), "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ij) + PxTable(CfIndex, ij) / 2 + OxTable(CfIndex, ij, ik) / 2) / VscValue + vsho), "0") & ") (+ y1 " & Format((VshValue3), "0") & ")))" & UkString

                    UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
                    UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ij) + PxTable(CfIndex, ij) / 2) / VscValue + vsho), "0") & ") (+ y1 " & Format((VshValue3), "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ij) + PxTable(CfIndex, ij) / 2 - OxTable(CfIndex, ij, ik)) / VscValue + vsho), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ij) + PyTable(CfIndex, ij) / 2 + OyTable(CfIndex, ij, ik))) / VscValue + 2 * VscValue1 / VscValue * 0.8), "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ij) + PxTable(CfIndex, ij) / 2 - OxTable(CfIndex, ij, ik) / 2) / VscValue + vsho), "0") & ") (+ y1 " & Format((VshValue3), "0") & ")))" & UkString
                    ' No shift dimension is drawn when the shifted position already lands on
                    ' the cap centre, or when there is no shift.
                    If SxTable(CfIndex, 1) / 2 / VscValue = (KTable5(CfIndex, ij) + PxTable(CfIndex, ij) / 2) / VscValue + vsho Then GoTo 847
                    If vsho = 0 Then GoTo 847
                    VshValue3 = VshValue3 + 10 * VscValue1 / VscValue
                    UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
                    UlString = UlString & " (list (+ x1 " & Format(((SxTable(CfIndex, 1) / 2) / VscValue), "0") & ") (+ y1 " & Format((VshValue3), "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ij) + PxTable(CfIndex, ij) / 2) / VscValue + vsho), "0") & ") (+ y1 " & Format((VshValue3), "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ij) + PxTable(CfIndex, ij) / 2) / VscValue + vsho / 2), "0") & ") (+ y1 " & Format((VshValue3), "0") & ")))" & UkString
847:
848:                Next ik
            Next ij

            ' Centre lines use the lineweight in acad.Text2(0). Their colour comes from the back
            ' colour of acad.Label1(0).
            UlString = UlString & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(0).Text & Chr(34) & " )" & UkString

            ' Maps the label colour to the AutoCAD colour index: white 7, red 1, lime 3, yellow 2,
            ' blue 5, magenta 6, cyan 4. If none of these matches, colorCmd keeps the sselt7
            ' command set earlier.
            If System.Drawing.ColorTranslator.ToOle(acad.Label1(0).BackColor) = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.White) Then colorCmd = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "7" & Chr(34) & ")"
            If System.Drawing.ColorTranslator.ToOle(acad.Label1(0).BackColor) = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Red) Then colorCmd = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "1" & Chr(34) & ")"
            If System.Drawing.ColorTranslator.ToOle(acad.Label1(0).BackColor) = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Lime) Then colorCmd = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "3" & Chr(34) & ")"
            If System.Drawing.ColorTranslator.ToOle(acad.Label1(0).BackColor) = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Yellow) Then colorCmd = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "2" & Chr(34) & ")"
            If System.Drawing.ColorTranslator.ToOle(acad.Label1(0).BackColor) = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Blue) Then colorCmd = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "5" & Chr(34) & ")"
            If System.Drawing.ColorTranslator.ToOle(acad.Label1(0).BackColor) = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Magenta) Then colorCmd = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "6" & Chr(34) & ")"
            If System.Drawing.ColorTranslator.ToOle(acad.Label1(0).BackColor) = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Cyan) Then colorCmd = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "4" & Chr(34) & ")"
            UlString = UlString & colorCmd & UkString
            usselt1 = colorCmd

            ' The linetype for the axis lines comes from acad.Combo1(0).
            UlString = UlString & "(setvar " & Chr(34) & "celtype" & Chr(34) & " " & Chr(34) & acad.Combo1(0).Text & Chr(34) & ")" & UkString

            '-------------Ростверк линии высоты-------------

            UlString = UlString & "(command " & Chr(34) & "_line" & Chr(34)
            ' The vertical axis through the cap centre runs from 10 scaled units above the highest
            ' top tier to 10 below the lowest bottom tier, so it crosses every dimension drawn.
            UlString = UlString & " (list (+ x1 " & Format(((SxTable(CfIndex, 1) / 2) / VscValue), "0") & ") (+ y1 " & Format((VshValue3 + 10 * VscValue1 / VscValue), "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format(((SxTable(CfIndex, 1) / 2) / VscValue), "0") & ") (+ y1 " & Format((VshValue - 10 * VscValue1 / VscValue), "0") & ")) _c)" & UkString

            ' With an off-centre sub-column, each sub-column also gets its own vertical axis. It
            ' runs from 10 scaled units above its KTable7 edge down to 25 units below the cap.
            If sideFlagX = 1 Then
                For ij = 1 To CkpIndex
                    UlString = UlString & "(command " & Chr(34) & "_line" & Chr(34)
                    UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ij) + PxTable(CfIndex, ij) / 2) / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - KTable7(CfIndex, ij)) / VscValue + 10 * VscValue1 / VscValue), "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ij) + PxTable(CfIndex, ij) / 2) / VscValue), "0") & ") (+ y1 " & Format((-25 * VscValue1 / VscValue), "0") & ")) _c)" & UkString
                Next ij
            End If

            For ij = 1 To CkpIndex
                ' Pairs that share a height but differ in absolute x get a vertical axis through
                ' their midpoint, from the top tier down to 10 scaled units below the bolt.
                For ig = 1 To 48 Step 2
                    If BxTable(CfIndex, ij, ig) = 33000 Then GoTo 872
                    If ByTable(CfIndex, ij, ig) = ByTable(CfIndex, ij, ig + 1) And Math.Abs(BxTable(CfIndex, ij, ig)) <> Math.Abs(BxTable(CfIndex, ij, ig + 1)) Then
                        UlString = UlString & "(command " & Chr(34) & "_line" & Chr(34)
                        UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ij) + PxTable(CfIndex, ij) / 2 + (BxTable(CfIndex, ij, ig) + BxTable(CfIndex, ij, ig + 1)) / 2) / VscValue), "0") & ") (+ y1 " & Format((VshValue3), "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ij) + PxTable(CfIndex, ij) / 2 + (BxTable(CfIndex, ij, ig) + BxTable(CfIndex, ij, ig + 1)) / 2) / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ij) + PyTable(CfIndex, ij) / 2 - ByTable(CfIndex, ij, ig))) / VscValue - 10 * VscValue1 / VscValue), "0") & ")) _c)" & UkString
                    End If
872:                Next ig

                For ik = 1 To 2
                    ' Horizontally shifted entries (OoTable 0) get a vertical axis at the shifted
                    ' centre. vsho is set again from OsTable before the points are built.
                    If Math.Abs(OxTable(CfIndex, ij, ik)) <> 33000 And OoTable(CfIndex, ij, ik) = 0 And vsho <> 0 Then
                        vsho = OsTable(CfIndex, ij, ik) / VscValue
                        UlString = UlString & "(command " & Chr(34) & "_line" & Chr(34)
                        UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ij) + PxTable(CfIndex, ij) / 2) / VscValue + vsho), "0") & ") (+ y1 " & Format((VshValue3), "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ij) + PxTable(CfIndex, ij) / 2) / VscValue + vsho), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ij) + PyTable(CfIndex, ij) / 2 + OyTable(CfIndex, ij, ik))) / VscValue - 10 * VscValue1 / VscValue), "0") & ")) _c)" & UkString
                    End If
                Next ik
            Next ij

            UlString = UlString & "(command " & Chr(34) & "_line" & Chr(34)
            ' The horizontal axis through half the cap height runs from beyond the right tiers to
            ' 15 scaled units beyond the left tiers.
            UlString = UlString & " (list (+ x1 " & Format(((VshValue4 + 10 * VscValue1 / VscValue)), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) / 2 / VscValue)), "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format((VshValue2 - 15 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) / 2 / VscValue)), "0") & ")) _c)" & UkString

            If sideFlagY = 1 Then
                For ij = 1 To CkpIndex
                    UlString = UlString & "(command " & Chr(34) & "_line" & Chr(34)
                    UlString = UlString & " (list (+ x1 " & Format((KTable6(CfIndex, ij) / VscValue + 10 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ij) + PyTable(CfIndex, ij) / 2)) / VscValue), "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format((-25 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ij) + PyTable(CfIndex, ij) / 2)) / VscValue), "0") & ")) _c)" & UkString
                Next ij
            End If

            ' The same axis rules in the vertical direction. Same-x pairs with differing absolute
            ' y, and vertically shifted entries, get horizontal axes reaching to the right tier.
            For ij = 1 To CkpIndex
                For ig = 1 To 48 Step 2
                    If BxTable(CfIndex, ij, ig) = 33000 Then GoTo 873
                    If BxTable(CfIndex, ij, ig) = BxTable(CfIndex, ij, ig + 1) And Math.Abs(ByTable(CfIndex, ij, ig)) <> Math.Abs(ByTable(CfIndex, ij, ig + 1)) Then
                        UlString = UlString & "(command " & Chr(34) & "_line" & Chr(34)
                        UlString = UlString & " (list (+ x1 " & Format((VshValue4), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ij) + PyTable(CfIndex, ij) / 2 + (ByTable(CfIndex, ij, ig) + ByTable(CfIndex, ij, ig + 1)) / 2)) / VscValue), "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ij) + PxTable(CfIndex, ij) / 2 - BxTable(CfIndex, ij, ig)) / VscValue - 10 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ij) + PyTable(CfIndex, ij) / 2 + (ByTable(CfIndex, ij, ig) + ByTable(CfIndex, ij, ig + 1)) / 2)) / VscValue), "0") & ")) _c)" & UkString
                    End If
873:                Next ig

                For ik = 1 To 2
                    If Math.Abs(OxTable(CfIndex, ij, ik)) <> 33000 And OoTable(CfIndex, ij, ik) = 33000 And vsho <> 0 Then
                        vsho = OsTable(CfIndex, ij, ik) / VscValue
                        UlString = UlString & "(command " & Chr(34) & "_line" & Chr(34)
                        UlString = UlString & " (list (+ x1 " & Format((VshValue4), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ij) + PyTable(CfIndex, ij) / 2)) / VscValue - vsho), "0") & "))"
                        UlString = UlString & " (list (+ x1 " & Format(((KTable5(CfIndex, ij) + PxTable(CfIndex, ij) / 2 + OxTable(CfIndex, ij, ik)) / VscValue - 10 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) - (KTable7(CfIndex, ij) + PyTable(CfIndex, ij) / 2)) / VscValue - vsho), "0") & ")) _c)" & UkString
                    End If
                Next ik
            Next ij

            ' The linetype goes back to CONTINUOUS before bolt_v, shpora_v and os_cifr add their
            ' own parts to the script.
            UlString = UlString & "(setvar " & Chr(34) & "celtype" & Chr(34) & " " & Chr(34) & "CONTINUOUS" & Chr(34) & ")" & UkString
            Call bolt_v()
            Call shpora_v()
            Call os_cifr()

            parseState = 0
            markText = ""
            leaderText = ""

            ' Splits Text1(21) at slashes. Text before the first slash is skipped, text between
            ' the first and second goes to markText, and everything after the second goes to
            ' leaderText. For example, "150/A/note" gives markText "A" and leaderText "note".
            For ij = 1 To Len(Text1(21).Text)
                If parseState = 0 And Mid(Text1(21).Text, ij, 1) <> "/" Then GoTo 9236
                If parseState = 0 And Mid(Text1(21).Text, ij, 1) = "/" Then
                    parseState = 1
                Else
                    If parseState = 1 And Mid(Text1(21).Text, ij, 1) <> "/" Then markText = markText & Mid(Text1(21).Text, ij, 1)
                    If parseState = 1 And Mid(Text1(21).Text, ij, 1) = "/" Then
                        parseState = 2
                    ElseIf parseState = 2 Then
                        leaderText = leaderText & Mid(Text1(21).Text, ij, 1)
                    End If
                End If
9236:           Next ij
            leaderShift = 0
            leaderDir = 0
            ' Val reads only the leading number, so "150/A/note" gives 150 and vsho11 = -150 for
            ' VscValue 1. A value of zero or less points the leader upward (leaderDir 1). A
            ' positive value points it down and sets leaderShift to 5.
            vsho11 = -Val(Text1(21).Text) / VscValue
            If vsho11 <= 0 Then
                leaderDir = 1
            Else
                leaderDir = -1
                leaderShift = 5
            End If

            ' The leader starts 10 scaled units left of the last left tier at the offset height.
            ' It rises or falls 15 units according to leaderDir and carries leaderText as its
            ' annotation, using the lineweight in acad.Text2(9).
            If leaderText <> "" Then
                UlString = UlString & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(9).Text & Chr(34) & " )" & UkString
                UlString = UlString & "(command " & Chr(34) & "_leader" & Chr(34)
                UlString = UlString & " (list (+ x1 " & Format((VshValue2 - 10 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format((SyTable(CfIndex, 1) / 2 / VscValue - vsho11), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format((VshValue2 - 20 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format((SyTable(CfIndex, 1) / 2 / VscValue - vsho11 + 15 * leaderDir * VscValue1 / VscValue), "0") & ")) " & Chr(34) & "_a" & Chr(34) & " " & Chr(34) & leaderText & Chr(34) & " " & Chr(34) & Chr(34) & ")" & UkString
            End If

            UlString = UlString & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(0).Text & Chr(34) & " )" & UkString

            ' With no offset, only the mark circle (radius 6 scaled units) and its text are drawn.
            ' With an offset, a short horizontal line and a dimension from the cap centre line to
            ' the offset height are also added.
            If vsho11 = 0 Then
                If markText <> "" Then
                    UlString = UlString & "(command " & Chr(34) & "_circle" & Chr(34)
                    UlString = UlString & " (list (+ x1 " & Format((VshValue2 - 21 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format((SyTable(CfIndex, 1) / 2 / VscValue - vsho11), "0") & ")) " & Format((6 * VscValue1 / VscValue), "0") & ")" & UkString
                    ' textShift moves the text left so it sits centred in the circle. One
                    ' character moves it 1 unit, two move it 3, and three or more move it 5, all
                    ' times VscValue1 / VscValue. The text height is 5 scaled units.
                    If Len(markText) = 1 Then textShift = 1
                    If Len(markText) = 2 Then textShift = 3
                    If Len(markText) >= 3 Then textShift = 5

                    UlString = UlString & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(4).Text & Chr(34) & " )" & UkString
                    UlString = UlString & "(command " & Chr(34) & "_text" & Chr(34)
                    UlString = UlString & " (list (+ x1 " & Format((VshValue2 - 21 * VscValue1 / VscValue - textShift * VscValue1 / VscValue), "0") & ") (+ y1 " & Format((SyTable(CfIndex, 1) / 2 / VscValue - vsho11 - 3 * VscValue1 / VscValue), "0") & "))"
                    UlString = UlString & " " & Chr(34) & Str((5 * VscValue1 / VscValue)) & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & markText & Chr(34) & ")" & UkString
                End If
            Else
                If markText <> "" Then
                    UlString = UlString & "(command " & Chr(34) & "_circle" & Chr(34)
                    UlString = UlString & " (list (+ x1 " & Format((VshValue2 - 21 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format((SyTable(CfIndex, 1) / 2 / VscValue - vsho11), "0") & ")) " & Format((6 * VscValue1 / VscValue), "0") & ")" & UkString
                    UlString = UlString & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(4).Text & Chr(34) & " )" & UkString
                    UlString = UlString & "(command " & Chr(34) & "_text" & Chr(34)
                    If Len(markText) = 1 Then textShift = 1
                    If Len(markText) = 2 Then textShift = 3
                    If Len(markText) >= 3 Then textShift = 5
                    UlString = UlString & " (list (+ x1 " & Format((VshValue2 - 21 * VscValue1 / VscValue - textShift * VscValue1 / VscValue), "0") & ") (+ y1 " & Format((SyTable(CfIndex, 1) / 2 / VscValue - vsho11 - 3 * VscValue1 / VscValue), "0") & "))"
                    UlString = UlString & " " & Chr(34) & Str((5 * VscValue1 / VscValue)) & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & markText & Chr(34) & ")" & UkString
                End If

                UlString = UlString & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(0).Text & Chr(34) & " )" & UkString
                UlString = UlString & "(command " & Chr(34) & "_line" & Chr(34)
                UlString = UlString & " (list (+ x1 " & Format((VshValue2 - 15 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format((SyTable(CfIndex, 1) / 2 / VscValue - vsho11), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format((VshValue2 - 5 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format((SyTable(CfIndex, 1) / 2 / VscValue - vsho11), "0") & ")) _c)" & UkString
                UlString = UlString & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(8).Text & Chr(34) & " )" & UkString
                UlString = UlString & "(command " & Chr(34) & "_dimlinear" & Chr(34)
                UlString = UlString & " (list (+ x1 " & Format((VshValue2 - 5 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) / 2) / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format((VshValue2 - 5 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format((SyTable(CfIndex, 1) / 2 / VscValue - vsho11), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format((VshValue - 8 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format((SyTable(CfIndex, 1) / 2 / VscValue - vsho11 / 2), "0") & ")))" & UkString

            End If

            ' Sets back the colour, linetype and lineweight that were current before the axis
            ' section, so the section marks use the outline style.
            UlString = UlString & startColorCmd & UkString

            UlString = UlString & "(setvar " & Chr(34) & "celtype" & Chr(34) & " " & Chr(34) & acad.Combo1(1).Text & Chr(34) & ")" & UkString
            UlString = UlString & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(1).Text & Chr(34) & " )" & UkString

            ' A direction of 0 puts the section marks left and right of the cap, at half the cap
            ' height minus C22Index. Text1(17) was filled with the table value at the start of the
            ' pass and is read back here, negated for this direction.
            If CrIndex = 0 Then
                C2Index = VshValue2 - 30 * VscValue1 / VscValue
                C22Index = Val(Text1(17).Text)
                If CrIndex = 0 Then C22Index = -C22Index

                UlString = UlString & "(command " & Chr(34) & "_line" & Chr(34)
                UlString = UlString & " (list (+ x1 " & Format((C2Index), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) / 2 / VscValue) - C22Index / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format((C2Index - 15 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) / 2 / VscValue) - C22Index / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format((C2Index - 10 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) / 2 / VscValue) - C22Index / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format((C2Index - 15 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) / 2 / VscValue) - C22Index / VscValue - 5 * VscValue1 / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format((C2Index - 10 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) / 2 / VscValue) - C22Index / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format((C2Index - 5 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) / 2 / VscValue) - C22Index / VscValue - 5 * VscValue1 / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format((C2Index - 10 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) / 2 / VscValue) - C22Index / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format((C2Index - 10 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) / 2 / VscValue) - C22Index / VscValue - 20 * VscValue1 / VscValue), "0") & ")) _c)" & UkString
                UlString = UlString & "(command " & Chr(34) & "_text" & Chr(34)
                UlString = UlString & " (list (+ x1 " & Format((C2Index - 25 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) / 2 / VscValue) - 20 * VscValue1 / VscValue - C22Index / VscValue), "0") & "))"
                ' The mark number is CfIndex - ilsp1 + 1. ilsp1 is 1, so it equals CfIndex, and
                ' Str adds a leading space: 3 is written as " 3".
                UlString = UlString & " " & Chr(34) & Str((7 * VscValue1 / VscValue)) & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & Str((CfIndex - ilsp1 + 1)) & Chr(34) & ")" & UkString

                ' The right-hand mark is placed 60 scaled units beyond the cap width.
                C2Index = SxTable(CfIndex, 1) / VscValue + extraOffset + 60 * VscValue1 / VscValue
                UlString = UlString & "(command " & Chr(34) & "_line" & Chr(34)
                UlString = UlString & " (list (+ x1 " & Format((C2Index), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) / 2 / VscValue) - C22Index / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format((C2Index - 15 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) / 2 / VscValue) - C22Index / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format((C2Index - 5 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) / 2 / VscValue) - C22Index / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format((C2Index - 10 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) / 2 / VscValue) - C22Index / VscValue - 5 * VscValue1 / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format((C2Index - 5 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) / 2 / VscValue) - C22Index / VscValue - 5 * VscValue1 / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format((C2Index), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) / 2 / VscValue) - C22Index / VscValue - 5 * VscValue1 / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format((C2Index - 5 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) / 2 / VscValue) - C22Index / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format((C2Index - 5 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) / 2 / VscValue) - C22Index / VscValue - 20 * VscValue1 / VscValue), "0") & ")) _c)" & UkString
                UlString = UlString & "(command " & Chr(34) & "_text" & Chr(34)
                UlString = UlString & " (list (+ x1 " & Format((C2Index - 2 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format(((SyTable(CfIndex, 1) / 2 / VscValue) - 20 * VscValue1 / VscValue - C22Index / VscValue), "0") & "))"
                UlString = UlString & " " & Chr(34) & Str((7 * VscValue1 / VscValue)) & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & Str((CfIndex - ilsp1 + 1)) & Chr(34) & ")" & UkString
            Else
                ' Any other direction puts the marks below the plan, 30 scaled units under the
                ' lowest bottom tier, and on a second line built from SxTable plus 50 units. Both
                ' are shifted sideways by C22Index from the cap centre.
                C2Index = VshValue - 30 * VscValue1 / VscValue
                C22Index = Val(Text1(17).Text)
                If CrIndex = 0 Then C22Index = -C22Index

                UlString = UlString & "(command " & Chr(34) & "_line" & Chr(34)
                UlString = UlString & " (list (+ x1 " & Format(((SxTable(CfIndex, 1) / 2 / VscValue) + C22Index / VscValue), "0") & ") (+ y1 " & Format((C2Index), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format(((SxTable(CfIndex, 1) / 2 / VscValue) + C22Index / VscValue), "0") & ") (+ y1 " & Format((C2Index - 15 * VscValue1 / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format(((SxTable(CfIndex, 1) / 2 / VscValue) + C22Index / VscValue), "0") & ") (+ y1 " & Format((C2Index - 10 * VscValue1 / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format(((SxTable(CfIndex, 1) / 2 / VscValue) + C22Index / VscValue + 5 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format((C2Index - 15 * VscValue1 / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format(((SxTable(CfIndex, 1) / 2 / VscValue) + C22Index / VscValue), "0") & ") (+ y1 " & Format((C2Index - 10 * VscValue1 / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format(((SxTable(CfIndex, 1) / 2 / VscValue) + C22Index / VscValue + 5 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format((C2Index - 5 * VscValue1 / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format(((SxTable(CfIndex, 1) / 2 / VscValue) + C22Index / VscValue), "0") & ") (+ y1 " & Format((C2Index - 10 * VscValue1 / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format(((SxTable(CfIndex, 1) / 2 / VscValue) + C22Index / VscValue + 20 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format((C2Index - 10 * VscValue1 / VscValue), "0") & ")) _c)" & UkString
                UlString = UlString & "(command " & Chr(34) & "_text" & Chr(34)
                UlString = UlString & " (list (+ x1 " & Format(((SxTable(CfIndex, 1) / 2 / VscValue) + 10 * VscValue1 / VscValue + C22Index / VscValue), "0") & ") (+ y1 " & Format(((C2Index - 20 * VscValue1 / VscValue)), "0") & "))"
                UlString = UlString & " " & Chr(34) & Str((7 * VscValue1 / VscValue)) & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & Str((CfIndex - ilsp1 + 1)) & Chr(34) & ")" & UkString

                C2Index = SxTable(CfIndex, 1) / VscValue + extraOffset + 50 * VscValue1 / VscValue
                UlString = UlString & "(command " & Chr(34) & "_line" & Chr(34)
                UlString = UlString & " (list (+ x1 " & Format(((SxTable(CfIndex, 1) / 2 / VscValue) + C22Index / VscValue), "0") & ") (+ y1 " & Format((C2Index), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format(((SxTable(CfIndex, 1) / 2 / VscValue) + C22Index / VscValue), "0") & ") (+ y1 " & Format((C2Index - 15 * VscValue1 / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format(((SxTable(CfIndex, 1) / 2 / VscValue) + C22Index / VscValue), "0") & ") (+ y1 " & Format((C2Index - 5 * VscValue1 / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format(((SxTable(CfIndex, 1) / 2 / VscValue) + C22Index / VscValue + 5 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format((C2Index - 10 * VscValue1 / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format(((SxTable(CfIndex, 1) / 2 / VscValue) + C22Index / VscValue), "0") & ") (+ y1 " & Format((C2Index - 5 * VscValue1 / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format(((SxTable(CfIndex, 1) / 2 / VscValue) + C22Index / VscValue + 5 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format((C2Index), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format(((SxTable(CfIndex, 1) / 2 / VscValue) + C22Index / VscValue), "0") & ") (+ y1 " & Format((C2Index - 5 * VscValue1 / VscValue), "0") & "))"
                UlString = UlString & " (list (+ x1 " & Format(((SxTable(CfIndex, 1) / 2 / VscValue) + C22Index / VscValue + 20 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format((C2Index - 5 * VscValue1 / VscValue), "0") & ")) _c)" & UkString
                UlString = UlString & "(command " & Chr(34) & "_text" & Chr(34)
                UlString = UlString & " (list (+ x1 " & Format(((SxTable(CfIndex, 1) / 2 / VscValue) + 10 * VscValue1 / VscValue + C22Index / VscValue), "0") & ") (+ y1 " & Format((C2Index), "0") & "))"
                UlString = UlString & " " & Chr(34) & Str((7 * VscValue1 / VscValue)) & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & Str((CfIndex - ilsp1 + 1)) & Chr(34) & ")" & UkString
            End If
            ' DrawSection adds its commands after the section marks.
            DrawSection()

            'конец файла
            UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) & " )" & vbCrLf

            ' The saved start colour, linetype and lineweight are set once more before the title
            ' text.
            UlString = UlString & usselt2 & UkString
            UlString = UlString & "(setvar " & Chr(34) & "celtype" & Chr(34) & " " & Chr(34) & acad.Combo1(1).Text & Chr(34) & ")" & UkString
            UlString = UlString & "(command " & Chr(34) & "_-lweight" & Chr(34) & " " & Chr(34) & acad.Text2(1).Text & Chr(34) & " )" & UkString
            ' The title (Combo1.Text) is placed 70 scaled units above the highest top tier, just
            ' left of the cap centre, with text height 7 scaled units.
            UlString = UlString & "(command" & UkString

            UlString = UlString & "" & Chr(34) & "_text" & Chr(34) & ""
            UlString = UlString & " (list (+ x1 " & Format(((SxTable(CfIndex, 1) / 2 / VscValue) - 10 * VscValue1 / VscValue), "0") & ") (+ y1 " & Format((VshValue3 + 70 * VscValue1 / VscValue), "0") & "))"
            UlString = UlString & " " & Chr(34) & Str((7 * VscValue1 / VscValue)) & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & Combo1.Text & Chr(34) & ")" & UkString

            Call obmen2()

            '-------------Сетка-------------
            irisg = 1 : Call risog()
            Call obmen2()
            Call rashod()
            ' risvd runs only when Combo6 has items. It is preceded by the same close-parenthesis
            ' step used above.
            If Combo6.Items.Count > 0 Then
                UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) & " )" & vbCrLf
                Call risvd()
            End If

839:            UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) & " )" & vbCrLf

            ' Restores the user's pickbox from x2, which the script saved at the start.
            UlString = UlString & "(setvar " & Chr(34) & "pickbox" & Chr(34) & " x2 )" & UkString
            ' With Check4 set, UlString is assigned, not appended. The text built above is
            ' replaced by a pickbox save, _fontSetting and the pickbox restore.
            If Check4.CheckState = 1 Then
                UlString = "( setq x2 ( getvar " & Chr(34) & "pickbox" & Chr(34) & " ))" & UkString
                UlString = UlString & "(setvar " & Chr(34) & "pickbox" & Chr(34) & " " & "1 )" & UkString
                UlString = UlString & _fontSetting
                UlString = UlString & "(setvar " & Chr(34) & "pickbox" & Chr(34) & " x2 )" & UkString
            End If
            ' vsho gets its value from before this pass back, so each index starts from the same
            ' value.
            vsho = savedVsho

            ' The file is written only when IoIndex equals ilsp2. Earlier passes jump to label 720
            ' and go on to the next index.
            If IoIndex <> ilsp2 Then GoTo 720

34532:          On Error GoTo 60
            ' Also reached directly from the cluster mode. An open error shows a message and
            ' resumes at 720. A write error shows a message and resumes at the FileClose, so the
            ' handle is released either way.
            FileOpen(1, stempdir_ & "rsm.lsp", OpenMode.Output)
            On Error GoTo 52
            PrintLine(1, UlString)
51:             FileClose(1)
            On Error GoTo 2021
            ' The script is copied to stempdir_common after it is closed. A copy error only shows
            ' a message, and Resume Next continues past the copy.
            FileCopy(stempdir_ & "rsm.lsp", stempdir_common & "rsm.lsp")
            On Error GoTo 0
409:            GoTo 720
52:             Call MsgBox("Ошибка записи файла. " & Err.Description, MsgBoxStyle.Critical, "Сохранение данных")
            Resume 51
60:             Call MsgBox("Ошибка записи файла. " & Err.Description, MsgBoxStyle.Critical, "Сохранение данных")
            Resume 720
2021:           Call MsgBox("Ошибка копирования файла. " & Err.Description, MsgBoxStyle.Critical, "Сохранение данных")
            Resume Next
456:            Resume 409
720:            Call obmen2()
        Next IoIndex

        ' After the loop, ilsp is cleared and Text1(16) and CfIndex get their saved values back,
        ' so the form shows the entry that was current before the click.
        ilsp = 0
        Text1(16).Text = tex
        CfIndex = rc

        ProgressBar1.Visible = False
        Label23.Visible = False

        ' Cr2Index is negated again for direction 0. After a pass that negated it once, this
        ' returns it to the raw table value.
        If CrIndex = 0 Then Cr2Index = -Cr2Index

        ' ris runs last, after the progress controls are hidden.
        Call ris() 'вызывать рисунок

    End Sub

End Class
