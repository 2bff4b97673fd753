Option Strict Off
Option Explicit On
Partial Friend Class MainForm2
    Inherits System.Windows.Forms.Form

    ' Обработчики Combo1/Combo3 и Option3-6 работают только после загрузки формы
    Private Sub MainForm2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Load runs after the controls are built, so change events raised while their first values
        ' are set still find IsLoaded false.
        IsLoaded = True
    End Sub

    '--- План текущей марки в Picture1: сетка, ступени, подколонники, болты, упоры, разрез
    Private Sub ris()
        ' The pen and the brush are shared by every shape in this routine. Both are disposed on
        ' the early exit as well as at the end.
        Dim m, i, b, h, sd As Short
        Dim s, x0, yb, x, y, w, hh As Single
        Dim penK As New Pen(Color.Black, 2)
        Dim brushK As New SolidBrush(Color.Blue)

        Cr1Index = 0
        ' CfIndex is a 1-based position in Combo1. When it is 0 or past the list, only the
        ' background grid is drawn, at scale 1.
        If CfIndex = 0 Or CfIndex > Combo1.Items.Count Then
            VscValue = 1 : setka() : penK.Dispose() : brushK.Dispose() : Exit Sub
        End If
        ' Масштаб по размерам подошвы, с полем 10 точек
        w = Picture1.ClientRectangle.Width : hh = Picture1.ClientRectangle.Height
        ' vsho хранится в масштабе рисунка и пересчитывается вместе с ним, как в Picture1_Click
        If VscValue <> 0 Then vsho = vsho / VscValue
        ' Starts from scale 1, so a plate with a zero or negative size keeps scale 1.
        VscValue = 1
        If SxTable(CfIndex, 1) > 0 And SyTable(CfIndex, 1) > 0 Then
            ' Fits the plate to the tighter side. Example: a 420x320 picture with Sx 2400 and Sy
            ' 1200 gives 2400/400 = 6 > 1200/300 = 4, so the scale is 400/2400 ≈ 0.167 px per mm.
            ' The plate then spans 400x200 px inside the 10-point margin.
            If (SxTable(CfIndex, 1) / (w - 20)) > (SyTable(CfIndex, 1) / (hh - 20)) Then VscValue = (w - 20) / SxTable(CfIndex, 1) Else VscValue = (hh - 20) / SyTable(CfIndex, 1)
        End If
        vsho = vsho * VscValue
        s = VscValue
        ' The origin is the bottom-left corner 10 px in from the edges, and Y runs upward: a point
        ' at height v mm is drawn at yb - s*v.
        x0 = 10 : yb = hh - 10
        ' setka clears the bitmap and lays the grid at the scale just chosen, so every shape below
        ' is drawn on top of it.
        setka()

        '--- ступени (плиты), выбранная плита - красная
        For m = 1 To CkplIndex
            ' CplIndex packs the plate and the side as plate*10 + side; 23 is plate 2, side 3.
            ' Each step is the rectangle from (KTable1, KTable3) to (KTable2, KTable4). Its
            ' top-left corner on screen uses KTable4 because Y is flipped.
            If m = Fix(CplIndex / 10) Then penK.Color = Color.Red Else penK.Color = Color.Black
            Graf111.DrawRectangle(penK, CSng(x0 + s * KTable1(CfIndex, m)), CSng(yb - s * KTable4(CfIndex, m)), CSng(s * (KTable2(CfIndex, m) - KTable1(CfIndex, m))), CSng(s * (KTable4(CfIndex, m) - KTable3(CfIndex, m))))
        Next m
        ' сторона плиты, вылет которой изменяется (стрелка Command11)
        m = Fix(CplIndex / 10) : sd = CplIndex - m * 10
        If m >= 1 And m <= CkplIndex Then
            penK.Color = Color.Red : penK.Width = 4
            ' The sides are 1 right (x = KTable2), 2 bottom (y = KTable3), 3 left (x = KTable1)
            ' and 4 top (y = KTable4), the same as in Command9_Click.
            If sd = 1 Then Graf111.DrawLine(penK, CSng(x0 + s * KTable2(CfIndex, m)), CSng(yb - s * KTable3(CfIndex, m)), CSng(x0 + s * KTable2(CfIndex, m)), CSng(yb - s * KTable4(CfIndex, m)))
            If sd = 2 Then Graf111.DrawLine(penK, CSng(x0 + s * KTable1(CfIndex, m)), CSng(yb - s * KTable3(CfIndex, m)), CSng(x0 + s * KTable2(CfIndex, m)), CSng(yb - s * KTable3(CfIndex, m)))
            If sd = 3 Then Graf111.DrawLine(penK, CSng(x0 + s * KTable1(CfIndex, m)), CSng(yb - s * KTable3(CfIndex, m)), CSng(x0 + s * KTable1(CfIndex, m)), CSng(yb - s * KTable4(CfIndex, m)))
            If sd = 4 Then Graf111.DrawLine(penK, CSng(x0 + s * KTable1(CfIndex, m)), CSng(yb - s * KTable4(CfIndex, m)), CSng(x0 + s * KTable2(CfIndex, m)), CSng(yb - s * KTable4(CfIndex, m)))
            ' The pen is shared, so its width goes back to 2 for the column rectangles that
            ' follow.
            penK.Width = 2
        End If

        '--- подколонники, болты и упоры; выбранные - красные
        For i = 1 To CkpIndex
            If i = CpIndex Then penK.Color = Color.Red Else penK.Color = Color.Blue
            ' The column rectangle starts at x KTable5 and its top edge is at KTable8. Bolts and
            ' stops below are placed from the column's centre, found from KTable5/KTable7 plus
            ' half of Px/Py.
            Graf111.DrawRectangle(penK, CSng(x0 + s * KTable5(CfIndex, i)), CSng(yb - s * KTable8(CfIndex, i)), CSng(s * PxTable(CfIndex, i)), CSng(s * PyTable(CfIndex, i)))
            For b = 1 To 48
                ' The bolt list of a column ends at the first bolt whose X is 33000, so at most 48
                ' are drawn.
                If BxTable(CfIndex, i, b) = 33000 Then Exit For
                x = x0 + s * (KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2 + BxTable(CfIndex, i, b))
                y = yb - s * (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2 + ByTable(CfIndex, i, b))
                ' A bolt turns red only when its column is also the selected one.
                If i = CpIndex And b = CbIndex Then brushK.Color = Color.Red Else brushK.Color = Color.Blue
                ' Bolts are fixed 6-pixel dots whatever the scale.
                Graf111.FillEllipse(brushK, CSng(x - 3), CSng(y - 3), CSng(6), CSng(6))
            Next b
            For h = 1 To 2
                ' A stop slot is skipped when X is +33000 or -33000. Continue rather than Exit For
                ' means the second stop is still drawn when the first is empty.
                If Math.Abs(OxTable(CfIndex, i, h)) = 33000 Then Continue For
                x = x0 + s * (KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2 + OxTable(CfIndex, i, h))
                y = yb - s * (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2 + OyTable(CfIndex, i, h))
                ' _columnShift holds which of the two stops (1 or 2) is selected.
                If i = CpIndex And h = _columnShift Then brushK.Color = Color.Red Else brushK.Color = Color.Cyan
                ' упор на боковой стороне (33000) лежит поперек, иначе вдоль оси X
                If OoTable(CfIndex, i, h) = 33000 Then
                    ' The stop's size is read from the menu texts on each redraw. Math.Max keeps
                    ' each side at 2 px or more, so small stops stay visible at small scales.
                    Graf111.FillRectangle(brushK, CSng(x - s * Val(HeightMenuItem.Text) / 2), CSng(y - s * Val(SectionHeightMenuItem.Text) / 2), CSng(Math.Max(s * Val(HeightMenuItem.Text), 2)), CSng(Math.Max(s * Val(SectionHeightMenuItem.Text), 2)))
                Else
                    Graf111.FillRectangle(brushK, CSng(x - s * Val(SectionHeightMenuItem.Text) / 2), CSng(y - s * Val(HeightMenuItem.Text) / 2), CSng(Math.Max(s * Val(SectionHeightMenuItem.Text), 2)), CSng(Math.Max(s * Val(HeightMenuItem.Text), 2)))
                End If
            Next h
        Next i

        '--- линия разреза: 0 - вдоль X на Sy/2 + смещение, 1 - вдоль Y на Sx/2 + смещение
        penK.Color = Color.Red : penK.Width = 1
        ' The section line is 1 px, dash-dot. It runs 8 px past the plate at both ends.
        penK.DashStyle = Drawing2D.DashStyle.DashDot
        If VrazTable(CfIndex, 1) = 0 Then
            y = yb - s * (SyTable(CfIndex, 1) / 2 + VrazTable(CfIndex, 2))
            Graf111.DrawLine(penK, CSng(x0 - 8), y, CSng(x0 + s * SxTable(CfIndex, 1) + 8), y)
        Else
            x = x0 + s * (SxTable(CfIndex, 1) / 2 + VrazTable(CfIndex, 2))
            Graf111.DrawLine(penK, x, CSng(yb + 8), x, CSng(yb - s * SyTable(CfIndex, 1) - 8))
        End If
        penK.Dispose() : brushK.Dispose()
        Picture1.Image = AutPictureBitmap
        ' Refresh repaints the picture at once with everything drawn above.
        Picture1.Refresh()
    End Sub

    '--- Фон и вспомогательная сетка CetIndex x CetIndex мм (100 мм, если не задано) в масштабе VscValue
    Private Sub setka()
        Dim st, x, y As Single
        Dim w, h As Integer
        Dim gridPen As New Pen(Color.Gainsboro)
        w = Picture1.ClientRectangle.Width : h = Picture1.ClientRectangle.Height
        ' Clearing to the picture's back colour erases the previous plan before the new one is
        ' drawn.
        Graf111.Clear(Picture1.BackColor)
        st = CetIndex
        If st <= 0 Then st = 100
        ' Example: CetIndex 100 at scale 0.167 gives lines about 16.7 px apart. At scale 0.03 the
        ' step is 3 px, so only the clear is done.
        st = st * VscValue
        ' Сетка чаще 4 точек не рисуется
        If st >= 4 Then
            x = 0
            Do While x <= w
                Graf111.DrawLine(gridPen, x, CSng(0), x, CSng(h))
                x = x + st
            Loop
            ' Horizontal lines are counted upward from the bottom pixel row, matching the upward Y
            ' of ris.
            y = h - 1
            Do While y >= 0
                Graf111.DrawLine(gridPen, CSng(0), y, CSng(w), y)
                y = y - st
            Loop
        End If
        gridPen.Dispose()
        Picture1.Image = AutPictureBitmap
    End Sub

    '--- Отметка в Text1(19) в виде отметки чертежа: точка, три знака, "+" (Check1) перед положительной
    Private Sub tex()
        Dim s As String
        Dim j As Short
        ' The comma is turned into a point before Val and again after Format, which can return a
        ' comma. Example: "12,5" becomes "12.500", and with Check1 checked "+12.500". Zero and
        ' negative values never get "+".
        s = Trim(Text1(19).Text)
        j = InStr(1, s, ",", CompareMethod.Text)
        If j > 0 Then s = Strings.Left(s, j - 1) & "." & Strings.Right(s, Len(s) - j)
        s = Format(Val(s), "0.000")
        j = InStr(1, s, ",", CompareMethod.Text)
        If j > 0 Then s = Strings.Left(s, j - 1) & "." & Strings.Right(s, Len(s) - j)
        If Val(s) > 0 And Check1.CheckState = CheckState.Checked Then s = "+" & s
        Text1(19).Text = s
    End Sub

    '--- Округление размеров последней детали Combo5 ("тип_размер_..._марка") кратно 10 мм вверх (HomMenuItem)
    Private Sub okrug()
        Dim s() As String
        Dim i As Short
        If Combo5.Items.Count = 0 Then Exit Sub
        If HomMenuItem.Checked = False Then Exit Sub
        ' Only the last item, the one added most recently, is rounded. The type and the mark at
        ' either end of the split are left alone.
        s = Split(Combo5.Items(Combo5.Items.Count - 1).ToString, "_")
        ' первый элемент - тип детали, последний - четырехзначная марка
        For i = 1 To UBound(s) - 1
            ' Rounds up to the next multiple of 10: 1234.5 gives Int(123.45)*10 + 10 = 1240, while
            ' 600 is kept. Text that is not a number reads as 0 and is left unchanged.
            If Val(s(i)) Mod 10 <> 0 Then s(i) = Format(Int(Val(s(i)) / 10) * 10 + 10, "0")
        Next i
        ' The item is replaced where it stands, so its position in Combo5 does not change.
        Combo5.Items(Combo5.Items.Count - 1) = Join(s, "_")
    End Sub

    '--- Поиск строки ростверка (sros) текущей марки: первая строка, фактическая марка которой
    '--- (буквенный индекс fact_m.Text2 + номер) имеет номер марки Combo1. Марка, добавленная в
    '--- конструкторе вручную, строки не имеет: ipoi = 0 (пустая строка, только таблицы конструктора).
    '--- Нет текущей марки - ipoi = -1
    Private Sub poiskm_2()
        Dim r As Short
        Dim nm As Double
        Dim pr As String
        If CfIndex < 1 Or CfIndex > Combo1.Items.Count Then
            ' -1 tells poiskm, and any other caller, that there is no mark to work on.
            ipoi = -1
            MsgBox("Не выбрана марка фундамента.", MsgBoxStyle.Critical, "DWG Конструктор")
            Exit Sub
        End If
        pr = fact_m.Text2.Text
        ' The mark number is the Combo1 text after the prefix. With prefix "F", item "F12" gives
        ' 12.
        nm = Val(Mid(Combo1.Items(CfIndex - 1).ToString, Len(pr) + 1))
        ipoi = 0
        ' The row count comes from Form1.PileGrid, so SfmTable rows are assumed to follow that
        ' grid's rows.
        For r = 1 To Form1.PileGrid.Rows - 1
            ' The prefix must stand at the very start and match case, because the compare is
            ' binary. The number is compared by value, so "F012" matches 12. The first matching
            ' row wins.
            If InStr(1, SfmTable(r, 1), pr, CompareMethod.Binary) = 1 And Val(Mid(SfmTable(r, 1), Len(pr) + 1)) = nm Then
                ipoi = r
                Exit Sub
            End If
        Next r
    End Sub

    '--- Армирование подколонника itrp1 из строки ростверка: диаметры по X и Y (4, 5), количество
    '--- стержней двух граней (6, 7) - угловые у большего диаметра, шаги (9, 10)
    Private Sub poiskm()
        Dim na, nb As Short
        poiskm_2()
        If ipoi = -1 Then Exit Sub
        CarTable1(CfIndex, itrp1, 4) = IsfmTable(ipoi, 1)
        CarTable1(CfIndex, itrp1, 5) = IsfmTable(ipoi, 3)
        na = IsfmTable(ipoi, 2)
        nb = IsfmTable(ipoi, 4)
        ' A code is read from two characters at position 67 of field 93. A code of 0, or blank
        ' (Val gives 0), means an ordinary column. There the two corner bars go to the side with
        ' the larger diameter, so the other side loses 2. Example: X 16 mm with 5 bars and Y 20 mm
        ' with 4 bars gives na 3 and nb 4, so fields 6 and 7 become 6 and 8. With equal diameters,
        ' Y loses the corners.
        If Val(Mid(sros(ipoi, 93), 67, 2)) <= 0 Then
            If IsfmTable(ipoi, 1) < IsfmTable(ipoi, 3) Then na = na - 2 Else nb = nb - 2
        End If
        ' A side with fewer than 2 bars would go negative once the corners are taken off, so it is
        ' held at 0.
        If na < 0 Then na = 0
        If nb < 0 Then nb = 0
        If Val(Mid(sros(ipoi, 93), 67, 2)) <= 0 Then
            CarTable1(CfIndex, itrp1, 6) = na * 2
            CarTable1(CfIndex, itrp1, 7) = nb * 2
        End If
        ' подпорная стена: вторая сторона - конструктивные стержни UmFirstMenuItem
        If Val(Mid(sros(ipoi, 93), 67, 2)) = 1 Then
            CarTable1(CfIndex, itrp1, 5) = Val(UmFirstMenuItem.Text)
            CarTable1(CfIndex, itrp1, 6) = na : CarTable1(CfIndex, itrp1, 7) = na
        End If
        If Val(Mid(sros(ipoi, 93), 67, 2)) = 2 Then
            CarTable1(CfIndex, itrp1, 4) = Val(UmFirstMenuItem.Text)
            CarTable1(CfIndex, itrp1, 6) = nb : CarTable1(CfIndex, itrp1, 7) = nb
        End If
        ' For codes above 2 both counts are cleared, but the diameters set above stay.
        If Val(Mid(sros(ipoi, 93), 67, 2)) > 2 Then
            CarTable1(CfIndex, itrp1, 6) = 0 : CarTable1(CfIndex, itrp1, 7) = 0
        End If
        ' шаг = (размер - 2 защитных слоя) / (количество - 1)
        If IsfmTable(ipoi, 2) > 1 Then CarTable1(CfIndex, itrp1, 9) = (Val(sros(ipoi, 42)) * 1000 - Val(sros(ipoi, 60)) * 20) / (IsfmTable(ipoi, 2) - 1) Else CarTable1(CfIndex, itrp1, 9) = 0
        If IsfmTable(ipoi, 4) > 1 Then CarTable1(CfIndex, itrp1, 10) = (Val(sros(ipoi, 43)) * 1000 - Val(sros(ipoi, 60)) * 20) / (IsfmTable(ipoi, 4) - 1) Else CarTable1(CfIndex, itrp1, 10) = 0
    End Sub

    '--- Границы ступеней KTable1..KTable4 для разреза: ступень без заданных границ ставится
    '--- по центру нижележащей по своим размерам SxTable/SyTable
    Private Sub poiskm_1()
        Dim m As Short
        For m = 1 To CkplIndex
            ' A step whose right bound is not past its left one (for example both 0) counts as
            ' unset. Only such steps are recomputed. Steps go from the bottom up, so step m-1 is
            ' already fixed when step m is centred on it.
            If KTable2(CfIndex, m) <= KTable1(CfIndex, m) Then
                If m = 1 Then
                    KTable1(CfIndex, 1) = 0
                Else
                    ' Example: step 1 with Sx 2400 at 0 and step 2 with Sx 1200 give step 2 a left
                    ' bound of 0 + (2400 - 1200)/2 = 600 and a right bound of 1800.
                    KTable1(CfIndex, m) = KTable1(CfIndex, m - 1) + (SxTable(CfIndex, m - 1) - SxTable(CfIndex, m)) / 2
                End If
                KTable2(CfIndex, m) = KTable1(CfIndex, m) + SxTable(CfIndex, m)
            End If
            If KTable4(CfIndex, m) <= KTable3(CfIndex, m) Then
                If m = 1 Then
                    KTable3(CfIndex, 1) = 0
                Else
                    KTable3(CfIndex, m) = KTable3(CfIndex, m - 1) + (SyTable(CfIndex, m - 1) - SyTable(CfIndex, m)) / 2
                End If
                KTable4(CfIndex, m) = KTable3(CfIndex, m) + SyTable(CfIndex, m)
            End If
        Next m
    End Sub

    '--- Диаметр болта i1_trans подколонника ii_trans в _memoText: код пары в VbmTable (VbmTable1
    '--- для болтов 25..48) - пункт меню "Болт тип 1.1" (>0) или "Болт тип 2" (<0), число после "М"
    Private Sub umbii()
        Dim kod As Short
        Dim s As String = ""
        _memoText = "0"
        ' Bolts share codes in pairs. Fix(i/2 + 0.5) sends bolts 1-2 to slot 1 and 3-4 to slot 2,
        ' up to 23-24 to slot 12. Bolts 25-48 use the same mapping on VbmTable1 after 24 is
        ' subtracted.
        If i1_trans < 25 Then
            kod = VbmTable(CfIndex, ii_trans, Fix(i1_trans / 2 + 0.5))
        Else
            kod = VbmTable1(CfIndex, ii_trans, Fix((i1_trans - 24) / 2 + 0.5))
        End If
        ' A code of 0, or one outside 1..8 and -16..-1, leaves s empty, and the diameter stays
        ' "0".
        If kod >= 1 And kod <= 8 Then s = OptionMenuItems(kod).Text
        If kod <= -1 And kod >= -16 Then s = OptionMenuItemsSecondary(-kod).Text
        ' Val reads the digits after the first "М" and stops at the first character that is not
        ' part of a number.
        If InStr(1, s, "М") > 0 Then _memoText = Format(Val(Mid(s, InStr(1, s, "М") + 1)), "0")
    End Sub

    '--- Контур подколонника _drawWidth x _drawHeight от точки вставки
    Private Sub vin2()
        ' Each call adds to _pendingCommands a closed polyline of _line segments relative to the
        ' Lisp point x1,y1, ended by "_c" and UkString. Sizes are divided by VscValue and rounded
        ' to whole units.
        _pendingCommands = _pendingCommands & "(command ""_line"""
        _pendingCommands = _pendingCommands & " (list (+ x1 0) (+ y1 0))"
        _pendingCommands = _pendingCommands & " (list (+ x1 " & Format(_drawWidth / VscValue, "0") & ") (+ y1 0))"
        _pendingCommands = _pendingCommands & " (list (+ x1 " & Format(_drawWidth / VscValue, "0") & ") (+ y1 " & Format(_drawHeight / VscValue, "0") & "))"
        _pendingCommands = _pendingCommands & " (list (+ x1 0) (+ y1 " & Format(_drawHeight / VscValue, "0") & ")) _c)" & UkString
    End Sub

    '--- Продольные стержни подколонника: _keyIndexB по ширине с шагом _shiftValueA, _keyIndexA по
    '--- высоте с шагом _shiftValueB; угловые - _quantityX, по ширине - _quantityA, по высоте - _quantityB
    Private Sub risst()
        Dim i As Short
        Dim d, x, y As Single
        ' Width rows: the first and last bar of each row are corners and take _quantityX. The same
        ' bar is drawn at the bottom offset and again mirrored at the top. With _keyIndexB 1 there
        ' is a single corner bar per row.
        For i = 0 To _keyIndexB - 1
            If i = 0 Or i = _keyIndexB - 1 Then d = _quantityX Else d = _quantityA
            x = _baseOffset + i * _shiftValueA
            AppendBarCircle(x, _baseOffset, d)
            AppendBarCircle(x, _drawHeight - _baseOffset, d)
        Next i
        ' The side faces start at 1 and stop at _keyIndexA - 2, which leaves out the corner rows
        ' already drawn. Example: _keyIndexA 4 draws 2 bars per side. Any value below 3 draws
        ' none.
        For i = 1 To _keyIndexA - 2
            y = _baseOffset + i * _shiftValueB
            AppendBarCircle(_baseOffset, y, _quantityB)
            AppendBarCircle(_drawWidth - _baseOffset, y, _quantityB)
        Next i
    End Sub

    ' Окружность стержня диаметром d с заливкой, как болты в risog
    Private Sub AppendBarCircle(ByVal x As Single, ByVal y As Single, ByVal d As Single)
        ' A bar of zero diameter produces neither the circle nor its hatch.
        If d <= 0 Then Exit Sub
        ' This line leaves its (command ...) form open. The zoom arguments on the next line
        ' continue the same call, and its closing parentheses end it.
        _pendingCommands = _pendingCommands & "(command ""_circle"" (list (+ x1 " & Format(x / VscValue, "0") & ") (+ y1 " & Format(y / VscValue, "0") & ")) " & Format(d / VscValue / 2, "0") & UkString
        ' Zooms to the column's window before the hatch, whose boundary is found from the pick
        ' point.
        _pendingCommands = _pendingCommands & """_zoom"" ""_w"" (list (+ x1 0) (+ y1 0)) (list (+ x1 " & Format(_drawWidth, "0") & ") (+ y1 " & Format(_drawHeight, "0") & ")))" & UkString
        ' Hatch with the pattern from acad.Text4, scale 0.1 and angle 0. The pick point is on the
        ' circle's leftmost point. The empty string "" ends the point input.
        _pendingCommands = _pendingCommands & "(command ""_hatch"" """ & acad.Text4.Text & """ ""0.1"" ""0"" (list (+ x1 " & Format(x / VscValue - d / VscValue / 2, "0") & ") (+ y1 " & Format(y / VscValue, "0") & ")) """")" & UkString
    End Sub

    '--- Завершение чертежа каркасов подколонников: подпись марки и исходные цвет, тип и вес линий
    Private Sub karkas()
        _pendingCommands = _pendingCommands & "(command ""_-lweight"" """ & acad.Text2(7).Text & """ )" & UkString
        ' The label sits 10 scaled units below the insertion point, and its height is acad.Text1
        ' scaled by VscValue1/VscValue. Str puts a leading space before positive numbers, which
        ' stays inside the Lisp string.
        _pendingCommands = _pendingCommands & "(command ""_text"" (list (+ x1 0) (+ y1 " & Format(-10 * VscValue1 / VscValue, "0") & ")) """ & Str(Val(acad.Text1.Text) * VscValue1 / VscValue) & """ ""0"" ""Каркас подколонника " & Combo1.Text & """)" & UkString
        _pendingCommands = _pendingCommands & usselt2 & UkString
        _pendingCommands = _pendingCommands & "(setvar ""celtype"" """ & acad.Combo1(1).Text & """)" & UkString
        _pendingCommands = _pendingCommands & "(command ""_-lweight"" """ & acad.Text2(1).Text & """ )" & UkString
    End Sub

    '--- Разрез: верхняя сетка плиты (линия ряда и точки стержней под верхом первой ступени),
    '--- если у ростверка есть верхняя сетка (IsfmTable 5/7)
    Private Sub razrez3()
        Dim ht As Single
        ' Needs a real sros row, so a hand-added mark (ipoi 0) gets no top mesh.
        If ipoi < 1 Then Exit Sub
        If IsfmTable(ipoi, 5) <= 0 And IsfmTable(ipoi, 7) <= 0 Then Exit Sub
        ht = HcTable(CfIndex, 1)
        ' Everything below goes into one (command ...) form: the mesh line, then two bars, each
        ' followed by its hatch.
        UlString = UlString & "(command" & UkString
        UlString = UlString & """_line"""
        ' The mesh line runs from 25 mm inside the left edge to 25 mm short of step 1's right
        ' bound, at height _indexFifty below the top of step 1. VshValue4 shifts the section
        ' sideways.
        UlString = UlString & " (list (+ x1 " & Format(25 / VscValue + VshValue4, "0") & ") (+ y1 " & Format((ht - _indexFifty) / VscValue, "0") & "))"
        UlString = UlString & " (list (+ x1 " & Format((KTable2(CfIndex, 1) - 25) / VscValue + VshValue4, "0") & ") (+ y1 " & Format((ht - _indexFifty) / VscValue, "0") & ")) _c" & UkString
        UlString = UlString & """_circle"""
        ' The bars sit 100 and 300 mm in from step 1's right bound, _indexSeventyFive below its
        ' top. Their radius is 0.5 scaled by VscValue1/VscValue.
        UlString = UlString & " (list (+ x1 " & Format((KTable2(CfIndex, 1) - 100) / VscValue + VshValue4, "0") & ") (+ y1 " & Format((ht - _indexSeventyFive) / VscValue, "0") & ")) " & Format(0.5 * VscValue1 / VscValue, "0") & UkString
        ' An offset of 0.35355 on each axis lies at distance 0.5 (0.35355 × √2) from the centre,
        ' the circle's radius, so the hatch pick point falls on the circle, up and to the left of
        ' the centre.
        UlString = UlString & """_hatch"" """ & acad.Text4.Text & """ ""0.1"" ""0"" (list (+ x1 " & Format((KTable2(CfIndex, 1) - 100) / VscValue + VshValue4 - 0.35355 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((ht - _indexSeventyFive) / VscValue + 0.35355 * VscValue1 / VscValue, "0") & ")) """"" & UkString
        UlString = UlString & """_circle"""
        UlString = UlString & " (list (+ x1 " & Format((KTable2(CfIndex, 1) - 300) / VscValue + VshValue4, "0") & ") (+ y1 " & Format((ht - _indexSeventyFive) / VscValue, "0") & ")) " & Format(0.5 * VscValue1 / VscValue, "0") & UkString
        UlString = UlString & """_hatch"" """ & acad.Text4.Text & """ ""0.1"" ""0"" (list (+ x1 " & Format((KTable2(CfIndex, 1) - 300) / VscValue + VshValue4 - 0.35355 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format((ht - _indexSeventyFive) / VscValue + 0.35355 * VscValue1 / VscValue, "0") & ")) """"" & UkString
        ' Replaces the last two characters with " )" and a line break, closing the single command
        ' opened at the start.
        UlString = Microsoft.VisualBasic.Left(UlString, Len(UlString) - 2) & " )" & vbCrLf
    End Sub

    '--- Режим "Кусты": схемы свайных кустов марок Combo7 (фактическая марка куста fact_m.Text4 + номер)
    '--- в ряд слева направо от центра первого куста: ростверк, сваи, оси и марка
    Private Sub kusti()
        Dim ig, r, i, rr As Short
        Dim xo, bx, by, px, py, ds As Single
        Dim pr As String
        pr = fact_m.Text4.Text
        xo = 0
        For ig = 0 To Combo7.Items.Count - 1
            rr = 0
            For r = 1 To Form1.PileGrid.Rows - 1
                ' Finds the first row whose field 2 starts with the prefix and whose number equals
                ' the Combo7 item. If no row matches, rr stays 0, the group is skipped and xo does
                ' not move.
                If InStr(1, SfmTable(r, 2), pr, CompareMethod.Binary) = 1 And Val(Mid(SfmTable(r, 2), Len(pr) + 1)) = Val(Combo7.Items(ig).ToString) Then rr = r : Exit For
            Next r
            If rr = 0 Then Continue For
            ' Sizes are stored in metres and turned into millimetres here.
            bx = Val(sros(rr, 3)) * 1000 : by = Val(sros(rr, 4)) * 1000
            ds = Val(sros(rr, 7)) * 1000
            ' xo is moved half a width before each group after the first and half a width plus
            ' 2000 after every group, so neighbouring caps are 2000 mm apart edge to edge.
            ' Example: a 1800 cap at 0 ends at 900, and xo becomes 2900. A following 1200 cap is
            ' centred at 3500 with its left edge at 2900.
            If ig > 0 Then xo = xo + bx / 2
            ' ростверк
            UlString = UlString & "(setvar ""celtype"" """ & acad.Combo1(1).Text & """)" & UkString
            UlString = UlString & "(command ""_-lweight"" """ & acad.Text2(1).Text & """ )" & UkString
            UlString = UlString & "(command ""_line"""
            UlString = UlString & " (list (+ x1 " & Format((xo - bx / 2) / VscValue, "0") & ") (+ y1 " & Format(-by / 2 / VscValue, "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format((xo + bx / 2) / VscValue, "0") & ") (+ y1 " & Format(-by / 2 / VscValue, "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format((xo + bx / 2) / VscValue, "0") & ") (+ y1 " & Format(by / 2 / VscValue, "0") & "))"
            UlString = UlString & " (list (+ x1 " & Format((xo - bx / 2) / VscValue, "0") & ") (+ y1 " & Format(by / 2 / VscValue, "0") & ")) _c)" & UkString
            ' сваи куста (srosk: количество, затем пары координат в м; "-" - свая исключена)
            UlString = UlString & "(command ""_-lweight"" """ & acad.Text2(3).Text & """ )" & UkString
            ' srosk field 1 holds the count, and pile i has its X and Y in fields 2i and 2i+1. A
            ' "-" at the end of either one leaves the pile out.
            For i = 1 To Val(srosk(rr, 1))
                If Microsoft.VisualBasic.Right(srosk(rr, i * 2), 1) = "-" Or Microsoft.VisualBasic.Right(srosk(rr, i * 2 + 1), 1) = "-" Then Continue For
                px = xo + Val(srosk(rr, i * 2)) * 1000 : py = Val(srosk(rr, i * 2 + 1)) * 1000
                ' Field 79 must equal the exact text "True" for the pile to be drawn as a square
                ' of side ds. Anything else draws a circle of diameter ds.
                If sros(rr, 79) = "True" Then
                    UlString = UlString & "(command ""_line"""
                    UlString = UlString & " (list (+ x1 " & Format((px - ds / 2) / VscValue, "0") & ") (+ y1 " & Format((py - ds / 2) / VscValue, "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format((px + ds / 2) / VscValue, "0") & ") (+ y1 " & Format((py - ds / 2) / VscValue, "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format((px + ds / 2) / VscValue, "0") & ") (+ y1 " & Format((py + ds / 2) / VscValue, "0") & "))"
                    UlString = UlString & " (list (+ x1 " & Format((px - ds / 2) / VscValue, "0") & ") (+ y1 " & Format((py + ds / 2) / VscValue, "0") & ")) _c)" & UkString
                Else
                    UlString = UlString & "(command ""_circle"" (list (+ x1 " & Format(px / VscValue, "0") & ") (+ y1 " & Format(py / VscValue, "0") & ")) " & Format(ds / 2 / VscValue, "0") & ")" & UkString
                End If
            Next i
            ' оси куста и марка
            UlString = UlString & "(setvar ""celtype"" """ & acad.Combo1(0).Text & """)" & UkString
            UlString = UlString & "(command ""_-lweight"" """ & acad.Text2(0).Text & """ )" & UkString
            ' Both axes run 10 scaled units past the cap on each side, and they cross at the cap's
            ' centre.
            UlString = UlString & "(command ""_line"" (list (+ x1 " & Format((xo - bx / 2) / VscValue - 10 * VscValue1 / VscValue, "0") & ") (+ y1 0)) (list (+ x1 " & Format((xo + bx / 2) / VscValue + 10 * VscValue1 / VscValue, "0") & ") (+ y1 0)) _c)" & UkString
            UlString = UlString & "(command ""_line"" (list (+ x1 " & Format(xo / VscValue, "0") & ") (+ y1 " & Format(-by / 2 / VscValue - 10 * VscValue1 / VscValue, "0") & ")) (list (+ x1 " & Format(xo / VscValue, "0") & ") (+ y1 " & Format(by / 2 / VscValue + 10 * VscValue1 / VscValue, "0") & ")) _c)" & UkString
            UlString = UlString & "(setvar ""celtype"" ""CONTINUOUS"")" & UkString
            UlString = UlString & "(command ""_-lweight"" """ & acad.Text2(7).Text & """ )" & UkString
            ' The mark of the group is written above the cap's top-left corner, with text height 7
            ' scaled by VscValue1/VscValue.
            UlString = UlString & "(command ""_text"" (list (+ x1 " & Format((xo - bx / 2) / VscValue, "0") & ") (+ y1 " & Format(by / 2 / VscValue + 15 * VscValue1 / VscValue, "0") & ")) """ & Str(7 * VscValue1 / VscValue) & """ ""0"" """ & SfmTable(rr, 2) & """)" & UkString
            xo = xo + bx / 2 + 2000
        Next ig
        UlString = UlString & "(setvar ""pickbox"" x2 )" & UkString
    End Sub

    '--- Выноски болтов на плане: тип и диаметр болта пары (меню "Болт тип 1.1"/"Болт тип 2") и марка стали
    Private Sub bolt_v()
        Dim ij, ig, kod, ks As Short
        Dim x, y As Single
        Dim t As String
        UlString = UlString & "(command ""_-lweight"" """ & acad.Text2(9).Text & """ )" & UkString
        For ij = 1 To CkpIndex
            ' The step is 2, so only the odd bolt of each pair is visited. This gives one leader
            ' per pair, since both bolts share the same code. The scan stops at the first odd bolt
            ' whose X is 33000.
            For ig = 1 To 47 Step 2
                If BxTable(CfIndex, ij, ig) = 33000 Then Exit For
                i1_trans = ig : ii_trans = ij
                umbii()
                ' Pairs for which umbii found no diameter get no leader.
                If Val(_memoText) = 0 Then Continue For
                If ig < 25 Then
                    kod = VbmTable(CfIndex, ij, Fix(ig / 2 + 0.5))
                    ' In the same table, slots 1-12 hold a pair's type code and slots 13-24 its
                    ' steel grade code.
                    ks = VbmTable(CfIndex, ij, Fix(ig / 2 + 0.5) + 12)
                Else
                    kod = VbmTable1(CfIndex, ij, Fix((ig - 24) / 2 + 0.5))
                    ks = VbmTable1(CfIndex, ij, Fix((ig - 24) / 2 + 0.5) + 12)
                End If
                ' Reaching this line means umbii found a diameter, so kod lies in 1..8 or -16..-1,
                ' and both menu arrays are indexed in range.
                If kod > 0 Then t = OptionMenuItems(kod).Text Else t = OptionMenuItemsSecondary(-kod).Text
                ' Grades 1-6 use the menu text up to its first "(", trimmed. Adding "(" makes sure
                ' InStr finds one, so a text with no bracket is taken whole. Codes 7-9 are fixed
                ' names. Any other code adds no grade.
                If ks >= 1 And ks <= 6 Then t = t & " " & Trim(Microsoft.VisualBasic.Left(BarMenuItems(ks).Text, InStr(1, BarMenuItems(ks).Text & "(", "(") - 1))
                If ks = 7 Then t = t & " С245"
                If ks = 8 Then t = t & " С255"
                If ks = 9 Then t = t & " С355"
                x = (KTable5(CfIndex, ij) + PxTable(CfIndex, ij) / 2 + BxTable(CfIndex, ij, ig)) / VscValue
                ' Y is measured from the plate's Sy edge, so the drawing is mirrored in Y compared
                ' with the table coordinates ris uses.
                y = (SyTable(CfIndex, 1) - (KTable7(CfIndex, ij) + PyTable(CfIndex, ij) / 2 + ByTable(CfIndex, ij, ig))) / VscValue
                ' The leader goes up and to the right by 10 scaled units. The stop leaders in
                ' shpora_v go down and to the left.
                UlString = UlString & "(command ""_leader"" (list (+ x1 " & Format(x, "0") & ") (+ y1 " & Format(y, "0") & ")) (list (+ x1 " & Format(x + 10 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(y + 10 * VscValue1 / VscValue, "0") & ")) ""_a"" """ & t & """ """")" & UkString
            Next ig
        Next ij
    End Sub

    '--- Выноски упоров (шпор) на плане: сечение и заделка упора (меню "Упор")
    Private Sub shpora_v()
        Dim ij, h As Short
        Dim x, y As Single
        Dim t As String
        ' The label comes from the menu, so every stop gets the same text.
        t = "Упор " & Format(Val(SectionHeightMenuItem.Text), "0") & "x" & Format(Val(HeightMenuItem.Text), "0") & ", заделка " & Format(Val(EmbedDepthMenuItem.Text), "0")
        UlString = UlString & "(command ""_-lweight"" """ & acad.Text2(9).Text & """ )" & UkString
        For ij = 1 To CkpIndex
            For h = 1 To 2
                ' Empty slots are skipped, so a column's second stop still gets a leader when its
                ' first slot is empty.
                If Math.Abs(OxTable(CfIndex, ij, h)) = 33000 Then Continue For
                x = (KTable5(CfIndex, ij) + PxTable(CfIndex, ij) / 2 + OxTable(CfIndex, ij, h)) / VscValue
                y = (SyTable(CfIndex, 1) - (KTable7(CfIndex, ij) + PyTable(CfIndex, ij) / 2 + OyTable(CfIndex, ij, h))) / VscValue
                UlString = UlString & "(command ""_leader"" (list (+ x1 " & Format(x, "0") & ") (+ y1 " & Format(y, "0") & ")) (list (+ x1 " & Format(x - 10 * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(y - 10 * VscValue1 / VscValue, "0") & ")) ""_a"" """ & t & """ """")" & UkString
            Next h
        Next ij
    End Sub

    '--- Цифровая ось (Text1(18) "смещение/номер оси/выноска"): кружок с номером под планом,
    '--- выноска, смещенная ось и размер от оси фундамента - как для буквенной оси Text1(21)
    Private Sub os_cifr()
        Dim i, st, sh As Short
        Dim nom, h1 As String
        Dim vx, xc As Single
        st = 0 : nom = "" : h1 = ""
        ' Splits the text at its first two "/" characters. "-300/5/A/B" gives nom "5" and h1
        ' "A/B", because slashes after the second one stay in the leader text.
        For i = 1 To Len(Text1(18).Text)
            If Mid(Text1(18).Text, i, 1) = "/" And st < 2 Then
                st = st + 1
            Else
                If st = 1 Then nom = nom & Mid(Text1(18).Text, i, 1)
                If st = 2 Then h1 = h1 & Mid(Text1(18).Text, i, 1)
            End If
        Next i
        ' Val reads only the leading number: "-300/5/A" gives -300. The axis lies that far from
        ' the middle of the plate.
        vx = Val(Text1(18).Text) / VscValue
        xc = SxTable(CfIndex, 1) / 2 / VscValue + vx
        If h1 <> "" Then
            UlString = UlString & "(command ""_-lweight"" """ & acad.Text2(9).Text & """ )" & UkString
            ' The leader leans toward the side of the offset. With zero offset it leans left.
            If vx <= 0 Then sh = -1 Else sh = 1
            UlString = UlString & "(command ""_leader"" (list (+ x1 " & Format(xc, "0") & ") (+ y1 " & Format(VshValue - 5 * VscValue1 / VscValue, "0") & ")) (list (+ x1 " & Format(xc + 15 * sh * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(VshValue - 20 * VscValue1 / VscValue, "0") & ")) ""_a"" """ & h1 & """ """")" & UkString
        End If
        UlString = UlString & "(command ""_-lweight"" """ & acad.Text2(0).Text & """ )" & UkString
        If nom <> "" Then
            UlString = UlString & "(command ""_circle"" (list (+ x1 " & Format(xc, "0") & ") (+ y1 " & Format(VshValue - 16 * VscValue1 / VscValue, "0") & ")) " & Format(6 * VscValue1 / VscValue, "0") & ")" & UkString
            UlString = UlString & "(command ""_-lweight"" """ & acad.Text2(4).Text & """ )" & UkString
            ' Shifts the text left by the number of digits, so 1, 2 or 3 and more digits sit
            ' roughly centred in the circle.
            If Len(nom) = 1 Then sh = 1
            If Len(nom) = 2 Then sh = 3
            If Len(nom) >= 3 Then sh = 5
            UlString = UlString & "(command ""_text"" (list (+ x1 " & Format(xc - sh * VscValue1 / VscValue, "0") & ") (+ y1 " & Format(VshValue - 19 * VscValue1 / VscValue, "0") & ")) """ & Str(5 * VscValue1 / VscValue) & """ ""0"" """ & nom & """)" & UkString
        End If
        ' A shifted axis gets a short line down to the plan and a linear dimension from the
        ' foundation's centre axis to itself. An axis with zero offset gets neither.
        If vx <> 0 Then
            UlString = UlString & "(command ""_-lweight"" """ & acad.Text2(0).Text & """ )" & UkString
            UlString = UlString & "(command ""_line"" (list (+ x1 " & Format(xc, "0") & ") (+ y1 " & Format(VshValue - 10 * VscValue1 / VscValue, "0") & ")) (list (+ x1 " & Format(xc, "0") & ") (+ y1 " & Format(VshValue, "0") & ")) _c)" & UkString
            UlString = UlString & "(command ""_-lweight"" """ & acad.Text2(8).Text & """ )" & UkString
            UlString = UlString & "(command ""_dimlinear"" (list (+ x1 " & Format(SxTable(CfIndex, 1) / 2 / VscValue, "0") & ") (+ y1 " & Format(VshValue, "0") & ")) (list (+ x1 " & Format(xc, "0") & ") (+ y1 " & Format(VshValue, "0") & ")) (list (+ x1 " & Format(SxTable(CfIndex, 1) / 2 / VscValue + vx / 2, "0") & ") (+ y1 " & Format(VshValue + 3 * VscValue1 / VscValue, "0") & ")))" & UkString
        End If
    End Sub

    '--- "Выбор" подколонника: следующий по кругу, его размеры, болты и упоры
    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        Dim i As Short
        If CfIndex = 0 Or CkpIndex = 0 Then Beep() : Exit Sub
        CpIndex = CpIndex + 1
        ' Wraps around, and also starts at 1 when nothing is selected (0).
        If CpIndex > CkpIndex Or CpIndex < 1 Then CpIndex = 1
        ' Str puts a leading space before non-negative values in the boxes.
        Text1(5).Text = Str(PxTable(CfIndex, CpIndex))
        Text1(4).Text = Str(PyTable(CfIndex, CpIndex))
        Text1(3).Text = Str(DxTable(CfIndex, CpIndex))
        Text1(2).Text = Str(DyTable(CfIndex, CpIndex))
        Text1(8).Text = Str(HTable(CfIndex, CpIndex))
        ' A PaTable value of 1 selects item 0, and any other value selects item 1.
        If PaTable(CfIndex, CpIndex) = 1 Then Combo2.SelectedIndex = 0 Else Combo2.SelectedIndex = 1
        ' болты подколонника; следующий "Выбор" болта покажет первый
        CkbIndex = 0
        For i = 1 To 48
            If BxTable(CfIndex, CpIndex, i) = 33000 Then Exit For
            ' Example: bolts 1-4 set and bolt 5 at 33000 give CkbIndex 4, and CbIndex is 4.
            CkbIndex = i
        Next i
        CbIndex = CkbIndex
        ' упоры: 0 - нет, 1 - первый, 2 - оба
        If OxTable(CfIndex, CpIndex, 1) = 33000 Then CkshIndex = 0 Else CkshIndex = 1
        If OxTable(CfIndex, CpIndex, 2) <> 33000 Then CkshIndex = 2
        ' The fields show stop 1 of the new column, and the stop selection goes back to the first
        ' stop.
        If CkshIndex >= 1 Then
            _columnShift = 1
            Text1(14).Text = Str(OxTable(CfIndex, CpIndex, 1))
            Text1(13).Text = Str(OyTable(CfIndex, CpIndex, 1))
            Text1(12).Text = Str(OhTable(CfIndex, CpIndex, 1))
            Text1(20).Text = Str(OsTable(CfIndex, CpIndex, 1))
        End If
        ris()
    End Sub

    '--- "Направление" разреза: 0 - вдоль X, 1 - вдоль Y; с положением разреза Text1(17) для марки
    Private Sub Command6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command6.Click
        ' The direction toggles even with no mark, but it is stored only for a selected mark.
        If CrIndex = 0 Then CrIndex = 1 Else CrIndex = 0
        If CfIndex = 0 Then Exit Sub
        VrazTable(CfIndex, 1) = CrIndex
        ' The offset is measured from the middle of the plate, which is how ris places the section
        ' line.
        VrazTable(CfIndex, 2) = Val(Text1(17).Text)
        If CrIndex = 0 Then Command6.Text = " Направление X" Else Command6.Text = " Направление Y"
        ris()
    End Sub

    '--- "Выбор" плиты (ступени): следующая по кругу (Vc3Value = 555 - та же, сменилась сторона),
    '--- ее высота и вылет на выбранной стороне за вышележащую ступень (верхней - за подколонники)
    Private Sub Command9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command9.Click
        Dim m, sd, i As Short
        Dim e1, e2, e3, e4 As Integer
        If CfIndex = 0 Or CkplIndex = 0 Then Beep() : Exit Sub
        ' Example: CplIndex 23 with 3 plates moves to plate 3 and keeps side 3, giving 33. With 2
        ' plates it wraps to 13.
        m = Fix(CplIndex / 10) : sd = CplIndex - m * 10
        If Vc3Value = 555 Then
            Vc3Value = 0
        Else
            m = m + 1
        End If
        If m > CkplIndex Or m < 1 Then m = 1
        If sd < 1 Or sd > 4 Then sd = 1
        CplIndex = m * 10 + sd
        Text1(7).Text = Str(HcTable(CfIndex, m))
        ' A lower plate's overhang is measured against the plate above it, m+1.
        If m < CkplIndex Then
            e1 = KTable1(CfIndex, m + 1) : e2 = KTable2(CfIndex, m + 1) : e3 = KTable3(CfIndex, m + 1) : e4 = KTable4(CfIndex, m + 1)
        Else
            ' For the top plate the starting bounds are swapped (left takes the right bound and so
            ' on). The min/max loop then gives the outline of the columns. With no columns the
            ' plate's own bounds are used, and the overhang is 0.
            e1 = KTable2(CfIndex, m) : e2 = KTable1(CfIndex, m) : e3 = KTable4(CfIndex, m) : e4 = KTable3(CfIndex, m)
            For i = 1 To CkpIndex
                If KTable5(CfIndex, i) < e1 Then e1 = KTable5(CfIndex, i)
                If KTable6(CfIndex, i) > e2 Then e2 = KTable6(CfIndex, i)
                If KTable7(CfIndex, i) < e3 Then e3 = KTable7(CfIndex, i)
                If KTable8(CfIndex, i) > e4 Then e4 = KTable8(CfIndex, i)
            Next i
            If CkpIndex = 0 Then e1 = KTable1(CfIndex, m) : e2 = KTable2(CfIndex, m) : e3 = KTable3(CfIndex, m) : e4 = KTable4(CfIndex, m)
        End If
        ' Example: side 1 with a right bound of 2400 and an upper edge at 1800 gives an overhang
        ' of 600. e1..e4 are Integer, so the bounds are rounded to whole millimetres.
        If sd = 1 Then Text1(6).Text = Str(KTable2(CfIndex, m) - e2)
        If sd = 2 Then Text1(6).Text = Str(e3 - KTable3(CfIndex, m))
        If sd = 3 Then Text1(6).Text = Str(e1 - KTable1(CfIndex, m))
        If sd = 4 Then Text1(6).Text = Str(KTable4(CfIndex, m) - e4)
        ris()
    End Sub

    '--- "Выбор" болта выбранного подколонника: следующий по кругу, его положение и выступ/подливка
    Private Sub Command17_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command17.Click
        ' Needs a mark, a column and at least one bolt. CkbIndex is counted by Command3_Click.
        If CfIndex = 0 Or CkpIndex = 0 Or CkbIndex = 0 Then Beep() : Exit Sub
        CbIndex = CbIndex + 1
        If CbIndex > CkbIndex Or CbIndex < 1 Then CbIndex = 1
        Text1(9).Text = Str(BxTable(CfIndex, CpIndex, CbIndex))
        Text1(10).Text = Str(ByTable(CfIndex, CpIndex, CbIndex))
        Text1(11).Text = Format(HbTable(CfIndex, CpIndex, CbIndex), "0") & "/" & Format(VbmTable(CfIndex, CpIndex, 37), "0")
        ris()
    End Sub

    '--- "Контроль" заделки болтов текущей марки: глубина заделки (длина болта без выступа) не менее
    '--- 25d для болтов типа 1.1 и 15d для типа 2 плюс поправка "k*d", и болт не ниже подошвы.
    '--- Результат в Text3 вместо плана; красный - есть нарушения. Повторное нажатие - снова план.
    Private Sub Command24_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command24.Click
        Dim ij, ig, kod As Short
        Dim d, l, lmin As Single
        Dim s As String
        Dim bad As Boolean
        ' A second press hides the report and restores the plan title, with the grid size, and the
        ' plan view.
        If Text3.Visible = True Then
            Frame5.Text = "План\Сечение - сетка" & Str(CetIndex) & " x" & Str(CetIndex) & " мм"
            Command21.Enabled = True
            Text3.Visible = False
            Picture1.Visible = True
            Exit Sub
        End If
        If CfIndex = 0 Then Beep() : Exit Sub
        s = "Марка " & Combo1.Items(CfIndex - 1).ToString & vbCrLf
        bad = False
        ' Every column and every bolt is checked, up to the first bolt with X 33000 or bolt 48.
        For ij = 1 To CkpIndex
            For ig = 1 To 48
                If BxTable(CfIndex, ij, ig) = 33000 Then Exit For
                i1_trans = ig : ii_trans = ij
                umbii()
                d = Val(_memoText)
                If d = 0 Then Continue For
                ' The code is looked up by the same pair mapping as in umbii.
                If ig < 25 Then kod = VbmTable(CfIndex, ij, Fix(ig / 2 + 0.5)) Else kod = VbmTable1(CfIndex, ij, Fix((ig - 24) / 2 + 0.5))
                ' ig - ((ig + 1) Mod 2) maps bolts 1 and 2 to 1, and 3 and 4 to 3, so the bolt
                ' length is read from the odd bolt of the pair. The bolt's own projection HbTable
                ' is then taken off.
                l = VbTable(CfIndex, ij, ig - ((ig + 1) Mod 2)) - HbTable(CfIndex, ij, ig)
                ' Example: an M20 bolt of type 1.1 with a menu correction of "5" needs (25 + 5) ×
                ' 20 = 600 mm. A length of 700 with a projection of 150 gives 550, and the bolt is
                ' reported.
                If kod > 0 Then lmin = (25 + Val(KorzinaMenuItem.Text)) * d Else lmin = (15 + Val(KorzinaAltMenuItem.Text)) * d
                If l < lmin Then
                    bad = True
                    s = s & "Подколонник" & Str(ij) & ", болт" & Str(ig) & " М" & Format(d, "0") & ": заделка " & Format(l, "0") & " < " & Format(lmin, "0") & " мм" & vbCrLf
                End If
                ' An embedment longer than the column height H is reported as well.
                If l > HTable(CfIndex, ij) Then
                    bad = True
                    s = s & "Подколонник" & Str(ij) & ", болт" & Str(ig) & ": заделка " & Format(l, "0") & " больше высоты " & Format(HTable(CfIndex, ij), "0") & " мм" & vbCrLf
                End If
            Next ig
        Next ij
        If bad = False Then s = s & "Требования по заделке болтов выполнены."
        Text3.Text = s
        If bad Then Text3.BackColor = Color.Red Else Text3.BackColor = Color.FromArgb(192, 255, 192)
        ' The report covers the plan area exactly, and the grid button is disabled while it is
        ' shown.
        Text3.Location = Picture1.Location
        Text3.Size = Picture1.Size
        Frame5.Text = "Контроль заделки болтов"
        Command21.Enabled = False
        Picture1.Visible = False
        Text3.Visible = True
    End Sub

End Class
