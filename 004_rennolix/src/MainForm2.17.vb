' Builds Lisp drawing commands as text: rectangles for spring readings, outlines for two sets of
' elements, and a limit outline. Each is a (command "_line" ...) expression with point lists
' closed by _c and followed by UkString. Coordinates are table values for the current CfIndex
' divided by VscValue and rounded by Format(..., "0"). risshpor appends to _pendingCommands, while
' proc1, proc2 and proc3 append to UlString. risshpor and proc2 both reassign the vsho declared
' outside them before each use. The bolt menu handler resolves a bolt code for the current
' selection and re-enables Timer1 when nothing usable is chosen; the class compiles only when
' VBA_OFF is 0 or undefined.
Imports System
Imports Microsoft.VisualBasic
Imports VB = Microsoft.VisualBasic
#If VBA_OFF = 0 Then
Partial Class MainForm2
    Inherits System.Windows.Forms.Form

    'Рисование показаний ершей визуально
    Private Sub risshpor()
        Dim ms_, d_ As Short, ms, i, ik, k, l As Short

        ' Walks the indexes from ii_trans1 to ii_trans and, for each, both springs k = 1 and 2; if
        ' ii_trans1 exceeds ii_trans nothing is appended.
        For ik = ii_trans1 To ii_trans
            For k = 1 To 2
                ' An X offset of plus or minus 33000 marks a spring slot with nothing to draw, so
                ' that slot is skipped before any text is added.
                If Math.Abs(OxTable(CfIndex, ik, k)) = 33000 Then
                    Continue For
                End If
                ' vsho is the reading from OsTable in drawing units. It shifts the whole spring
                ' vertically in the clamp layout and horizontally in the side layout. This is the
                ' vsho outside this method, which proc2 also writes.
                vsho = OsTable(CfIndex, ik, k) / VscValue
                ' Val reads the leading number of the menu text and gives 0 for empty or
                ' non-numeric text. Assigning to Short rounds it, and text beyond the Short range
                ' raises an overflow.
                d_ = Val(SectionHeightMenuItem.Text)    'диаметр пружинки
                ms_ = Val(HeightMenuItem.Text)
                ' An O value of 33000 selects the clamp layout: two upright rectangles d_ wide and
                ' ms_ tall, one above the point at +Oy and one below the mirrored point at -Oy.
                If OoTable(CfIndex, ik, k) = 33000 Then
                    'пружина на клеммы
                    _pendingCommands += "(command ""_line"""
                    ' Example with _drawWidth 200, Ox 10, VscValue 2, d_ 4: the left edge is (100
                    ' + 10) / 2 - 4 / 2 / 2 = 54 and the right edge 56. With _drawHeight 100, Oy
                    ' 20, OsTable 6 and ms_ 10, Y runs from 35 + 3 = 38 up to 43.
                    _pendingCommands += " (list (+ x1 " & Format((_drawWidth / 2 + OxTable(CfIndex, ik, k)) / VscValue - d_ / 2 / VscValue, "0") & ") (+ y1 " & Format((_drawHeight / 2 + OyTable(CfIndex, ik, k)) / VscValue + ms_ / VscValue + vsho, "0") & "))"
                    _pendingCommands += " (list (+ x1 " & Format((_drawWidth / 2 + OxTable(CfIndex, ik, k)) / VscValue - d_ / 2 / VscValue, "0") & ") (+ y1 " & Format((_drawHeight / 2 + OyTable(CfIndex, ik, k)) / VscValue + vsho, "0") & "))"
                    _pendingCommands += " (list (+ x1 " & Format((_drawWidth / 2 + OxTable(CfIndex, ik, k)) / VscValue + d_ / 2 / VscValue, "0") & ") (+ y1 " & Format((_drawHeight / 2 + OyTable(CfIndex, ik, k)) / VscValue + vsho, "0") & "))"
                    ' The fourth corner plus _c closes the rectangle back to the first corner, and
                    ' UkString ends the expression.
                    _pendingCommands += " (list (+ x1 " & Format((_drawWidth / 2 + OxTable(CfIndex, ik, k)) / VscValue + d_ / 2 / VscValue, "0") & ") (+ y1 " & Format((_drawHeight / 2 + OyTable(CfIndex, ik, k)) / VscValue + ms_ / VscValue + vsho, "0") & ")) _c)" & UkString
                    _pendingCommands += "(command ""_line"""
                    ' Same rectangle mirrored about the centre line in Y: it uses _drawHeight / 2
                    ' - Oy and extends ms_ downward from there, still shifted up by vsho.
                    _pendingCommands += " (list (+ x1 " & Format((_drawWidth / 2 + OxTable(CfIndex, ik, k)) / VscValue - d_ / 2 / VscValue, "0") & ") (+ y1 " & Format((_drawHeight / 2 - OyTable(CfIndex, ik, k)) / VscValue - ms_ / VscValue + vsho, "0") & "))"
                    _pendingCommands += " (list (+ x1 " & Format((_drawWidth / 2 + OxTable(CfIndex, ik, k)) / VscValue - d_ / 2 / VscValue, "0") & ") (+ y1 " & Format((_drawHeight / 2 - OyTable(CfIndex, ik, k)) / VscValue + vsho, "0") & "))"
                    _pendingCommands += " (list (+ x1 " & Format((_drawWidth / 2 + OxTable(CfIndex, ik, k)) / VscValue + d_ / 2 / VscValue, "0") & ") (+ y1 " & Format((_drawHeight / 2 - OyTable(CfIndex, ik, k)) / VscValue + vsho, "0") & "))"
                    _pendingCommands += " (list (+ x1 " & Format((_drawWidth / 2 + OxTable(CfIndex, ik, k)) / VscValue + d_ / 2 / VscValue, "0") & ") (+ y1 " & Format((_drawHeight / 2 - OyTable(CfIndex, ik, k)) / VscValue - ms_ / VscValue + vsho, "0") & ")) _c)" & UkString

                Else
                    'сбоку
                    _pendingCommands += "(command ""_line"""
                    ' Side layout: rectangles ms_ long in X and d_ tall, centred on y =
                    ' (_drawHeight / 2 - Oy) / VscValue. This one ends at the point moved by vsho
                    ' and reaches ms_ to the left.
                    _pendingCommands += " (list (+ x1 " & Format((_drawWidth / 2 + OxTable(CfIndex, ik, k)) / VscValue - ms_ / VscValue + vsho, "0") & ") (+ y1 " & Format((_drawHeight / 2 - OyTable(CfIndex, ik, k)) / VscValue + d_ / 2 / VscValue, "0") & "))"
                    _pendingCommands += " (list (+ x1 " & Format((_drawWidth / 2 + OxTable(CfIndex, ik, k)) / VscValue + vsho, "0") & ") (+ y1 " & Format((_drawHeight / 2 - OyTable(CfIndex, ik, k)) / VscValue + d_ / 2 / VscValue, "0") & "))"
                    _pendingCommands += " (list (+ x1 " & Format((_drawWidth / 2 + OxTable(CfIndex, ik, k)) / VscValue + vsho, "0") & ") (+ y1 " & Format((_drawHeight / 2 - OyTable(CfIndex, ik, k)) / VscValue - d_ / 2 / VscValue, "0") & "))"
                    _pendingCommands += " (list (+ x1 " & Format((_drawWidth / 2 + OxTable(CfIndex, ik, k)) / VscValue - ms_ / VscValue + vsho, "0") & ") (+ y1 " & Format((_drawHeight / 2 - OyTable(CfIndex, ik, k)) / VscValue - d_ / 2 / VscValue, "0") & ")) _c)" & UkString
                    _pendingCommands += "(command ""_line"""
                    ' Mirror in X using _drawWidth / 2 - Ox, reaching ms_ to the right; both side
                    ' rectangles keep the same Y and the same vsho shift.
                    _pendingCommands += " (list (+ x1 " & Format((_drawWidth / 2 - OxTable(CfIndex, ik, k)) / VscValue + ms_ / VscValue + vsho, "0") & ") (+ y1 " & Format((_drawHeight / 2 - OyTable(CfIndex, ik, k)) / VscValue + d_ / 2 / VscValue, "0") & "))"
                    _pendingCommands += " (list (+ x1 " & Format((_drawWidth / 2 - OxTable(CfIndex, ik, k)) / VscValue + vsho, "0") & ") (+ y1 " & Format((_drawHeight / 2 - OyTable(CfIndex, ik, k)) / VscValue + d_ / 2 / VscValue, "0") & "))"
                    _pendingCommands += " (list (+ x1 " & Format((_drawWidth / 2 - OxTable(CfIndex, ik, k)) / VscValue + vsho, "0") & ") (+ y1 " & Format((_drawHeight / 2 - OyTable(CfIndex, ik, k)) / VscValue - d_ / 2 / VscValue, "0") & "))"
                    _pendingCommands += " (list (+ x1 " & Format((_drawWidth / 2 - OxTable(CfIndex, ik, k)) / VscValue + ms_ / VscValue + vsho, "0") & ") (+ y1 " & Format((_drawHeight / 2 - OyTable(CfIndex, ik, k)) / VscValue - d_ / 2 / VscValue, "0") & ")) _c)" & UkString
                End If
            Next k
        Next ik
    End Sub
    'Обработка1 - вдоль балки
    Private Sub proc1()
        ' Here vsho is a local copy of v1_trans, the Y base from which every K value is measured
        ' downward, so the shared vsho is left alone.
        Dim k_ As Short, vsho As Single
        vsho = v1_trans
        ' Each of the CkplIndex entries gives a rectangle from KTable1 to KTable2 in X and from
        ' vsho - KTable3 to vsho - KTable4 in Y; a count below 1 appends nothing.
        For k_ = 1 To CkplIndex
            UlString += "(command ""_line"""
            ' Example with v1_trans 1000, KTable1 200, KTable3 100, KTable4 300 and VscValue 10:
            ' the first point is (20, 90) and the second (20, 70), so larger K values lie lower.
            UlString += " (list (+ x1 " & Format(KTable1(CfIndex, k_) / VscValue, "0") & ") (+ y1 " & Format((vsho - KTable3(CfIndex, k_)) / VscValue, "0") & "))"
            UlString += " (list (+ x1 " & Format(KTable1(CfIndex, k_) / VscValue, "0") & ") (+ y1 " & Format((vsho - KTable4(CfIndex, k_)) / VscValue, "0") & "))"
            UlString += " (list (+ x1 " & Format(KTable2(CfIndex, k_) / VscValue, "0") & ") (+ y1 " & Format((vsho - KTable4(CfIndex, k_)) / VscValue, "0") & "))"
            UlString += " (list (+ x1 " & Format(KTable2(CfIndex, k_) / VscValue, "0") & ") (+ y1 " & Format((vsho - KTable3(CfIndex, k_)) / VscValue, "0") & "))"
            ' Five points are given, the last repeating the first, before _c closes the outline.
            UlString += " (list (+ x1 " & Format(KTable1(CfIndex, k_) / VscValue, "0") & ") (+ y1 " & Format((vsho - KTable3(CfIndex, k_)) / VscValue, "0") & ")) _c)" & UkString
        Next
        ' Second set of CkpIndex rectangles built the same way from KTable5 to KTable8. proc2 and
        ' proc3 place their drawing against these same KTable5 and KTable7 positions.
        For k_ = 1 To CkpIndex
            UlString += "(command ""_line"""
            UlString += " (list (+ x1 " & Format(KTable5(CfIndex, k_) / VscValue, "0") & ") (+ y1 " & Format((vsho - KTable7(CfIndex, k_)) / VscValue, "0") & "))"
            UlString += " (list (+ x1 " & Format(KTable5(CfIndex, k_) / VscValue, "0") & ") (+ y1 " & Format((vsho - KTable8(CfIndex, k_)) / VscValue, "0") & "))"
            UlString += " (list (+ x1 " & Format(KTable6(CfIndex, k_) / VscValue, "0") & ") (+ y1 " & Format((vsho - KTable8(CfIndex, k_)) / VscValue, "0") & "))"
            UlString += " (list (+ x1 " & Format(KTable6(CfIndex, k_) / VscValue, "0") & ") (+ y1 " & Format((vsho - KTable7(CfIndex, k_)) / VscValue, "0") & "))"
            UlString += " (list (+ x1 " & Format(KTable5(CfIndex, k_) / VscValue, "0") & ") (+ y1 " & Format((vsho - KTable7(CfIndex, k_)) / VscValue, "0") & ")) _c)" & UkString
        Next
    End Sub
    'Обработка2 - Ерши 
    Private Sub proc2()
        Dim j, ms_, d_, j1, i As Short
        'если не установлен торец 
        For i = 1 To CkpIndex
            For j = 1 To 2
                ' The same 33000 marker as in risshpor skips the slot.
                If Math.Abs(OxTable(CfIndex, i, j)) = 33000 Then
                    Continue For
                End If
                ' Writes the shared vsho; here it is subtracted from Y, or added to X in the side
                ' layout.
                vsho = OsTable(CfIndex, i, j) / VscValue
                d_ = Val(SectionHeightMenuItem.Text)    'диаметр пружинки
                ms_ = Val(HeightMenuItem.Text)
                ' Clamp layout: the first rectangle hangs ms_ below the point at +Oy, the second
                ' stands ms_ above the point at -Oy, both lowered by vsho.
                If OoTable(CfIndex, i, j) = 33000 Then
                    'пружина на клеммы
                    UlString += "(command ""_line"""
                    ' Example with KTable5 100, PxTable 40, Ox 0, VscValue 10 and d_ 4: the left
                    ' edge is 12 - 0.2 = 11.8, written as 12. With SyTable 500, KTable7 100,
                    ' PyTable 40, Oy 0, ms_ 20 and vsho 1, Y runs from 38 - 2 - 1 = 35 to 37.
                    UlString += " (list (+ x1 " & Format((KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2 + OxTable(CfIndex, i, j)) / VscValue - d_ / 2 / VscValue, "0") & ") (+ y1 " & Format((SyTable(CfIndex, 1) - (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2 + OyTable(CfIndex, i, j))) / VscValue - ms_ / VscValue - vsho, "0") & "))"
                    UlString += " (list (+ x1 " & Format((KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2 + OxTable(CfIndex, i, j)) / VscValue - d_ / 2 / VscValue, "0") & ") (+ y1 " & Format((SyTable(CfIndex, 1) - (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2 + OyTable(CfIndex, i, j))) / VscValue - vsho, "0") & "))"
                    UlString += " (list (+ x1 " & Format((KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2 + OxTable(CfIndex, i, j)) / VscValue + d_ / 2 / VscValue, "0") & ") (+ y1 " & Format((SyTable(CfIndex, 1) - (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2 + OyTable(CfIndex, i, j))) / VscValue - vsho, "0") & "))"
                    UlString += " (list (+ x1 " & Format((KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2 + OxTable(CfIndex, i, j)) / VscValue + d_ / 2 / VscValue, "0") & ") (+ y1 " & Format((SyTable(CfIndex, 1) - (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2 + OyTable(CfIndex, i, j))) / VscValue - ms_ / VscValue - vsho, "0") & ")) _c)" & UkString
                    UlString += "(command ""_line"""
                    UlString += " (list (+ x1 " & Format((KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2 + OxTable(CfIndex, i, j)) / VscValue - d_ / 2 / VscValue, "0") & ") (+ y1 " & Format((SyTable(CfIndex, 1) - (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2 - OyTable(CfIndex, i, j))) / VscValue + ms_ / VscValue - vsho, "0") & "))"
                    UlString += " (list (+ x1 " & Format((KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2 + OxTable(CfIndex, i, j)) / VscValue - d_ / 2 / VscValue, "0") & ") (+ y1 " & Format((SyTable(CfIndex, 1) - (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2 - OyTable(CfIndex, i, j))) / VscValue - vsho, "0") & "))"
                    UlString += " (list (+ x1 " & Format((KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2 + OxTable(CfIndex, i, j)) / VscValue + d_ / 2 / VscValue, "0") & ") (+ y1 " & Format((SyTable(CfIndex, 1) - (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2 - OyTable(CfIndex, i, j))) / VscValue - vsho, "0") & "))"
                    UlString += " (list (+ x1 " & Format((KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2 + OxTable(CfIndex, i, j)) / VscValue + d_ / 2 / VscValue, "0") & ") (+ y1 " & Format((SyTable(CfIndex, 1) - (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2 - OyTable(CfIndex, i, j))) / VscValue + ms_ / VscValue - vsho, "0") & ")) _c)" & UkString
                Else
                    'сбоку
                    UlString += "(command ""_line"""
                    ' Side layout: both rectangles take Y from +Oy and differ only in X. The first
                    ' spans ms_ to the left of the +Ox point, the second ms_ to the right of the
                    ' -Ox point, both moved right by vsho.
                    UlString += " (list (+ x1 " & Format((KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2 + OxTable(CfIndex, i, j)) / VscValue - ms_ / VscValue + vsho, "0") & ") (+ y1 " & Format((SyTable(CfIndex, 1) - (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2 + OyTable(CfIndex, i, j))) / VscValue + d_ / 2 / VscValue, "0") & "))"
                    UlString += " (list (+ x1 " & Format((KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2 + OxTable(CfIndex, i, j)) / VscValue + vsho, "0") & ") (+ y1 " & Format((SyTable(CfIndex, 1) - (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2 + OyTable(CfIndex, i, j))) / VscValue + d_ / 2 / VscValue, "0") & "))"
                    UlString += " (list (+ x1 " & Format((KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2 + OxTable(CfIndex, i, j)) / VscValue + vsho, "0") & ") (+ y1 " & Format((SyTable(CfIndex, 1) - (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2 + OyTable(CfIndex, i, j))) / VscValue - d_ / 2 / VscValue, "0") & "))"
                    UlString += " (list (+ x1 " & Format((KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2 + OxTable(CfIndex, i, j)) / VscValue - ms_ / VscValue + vsho, "0") & ") (+ y1 " & Format((SyTable(CfIndex, 1) - (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2 + OyTable(CfIndex, i, j))) / VscValue - d_ / 2 / VscValue, "0") & ")) _c)" & UkString
                    UlString += "(command ""_line"""
                    UlString += " (list (+ x1 " & Format((KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2 - OxTable(CfIndex, i, j)) / VscValue + ms_ / VscValue + vsho, "0") & ") (+ y1 " & Format((SyTable(CfIndex, 1) - (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2 + OyTable(CfIndex, i, j))) / VscValue + d_ / 2 / VscValue, "0") & "))"
                    UlString += " (list (+ x1 " & Format((KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2 - OxTable(CfIndex, i, j)) / VscValue + vsho, "0") & ") (+ y1 " & Format((SyTable(CfIndex, 1) - (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2 + OyTable(CfIndex, i, j))) / VscValue + d_ / 2 / VscValue, "0") & "))"
                    UlString += " (list (+ x1 " & Format((KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2 - OxTable(CfIndex, i, j)) / VscValue + vsho, "0") & ") (+ y1 " & Format((SyTable(CfIndex, 1) - (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2 + OyTable(CfIndex, i, j))) / VscValue - d_ / 2 / VscValue, "0") & "))"
                    UlString += " (list (+ x1 " & Format((KTable5(CfIndex, i) + PxTable(CfIndex, i) / 2 - OxTable(CfIndex, i, j)) / VscValue + ms_ / VscValue + vsho, "0") & ") (+ y1 " & Format((SyTable(CfIndex, 1) - (KTable7(CfIndex, i) + PyTable(CfIndex, i) / 2 + OyTable(CfIndex, i, j))) / VscValue - d_ / 2 / VscValue, "0") & ")) _c)" & UkString
                End If
            Next j
        Next i
    End Sub
    'Обработка3 - придел  
    Private Sub proc3()
        Dim i As Short
        ' The element index comes from c7_trans, so it has to be a valid index for the KTable5,
        ' KTable6, HTable and VbmTable columns.
        i = c7_trans
        ' Only point lists are appended here, with no command head, so UlString has to already
        ' hold an open command. The first point sits at y = C2Index and leads to HTable at the
        ' left edge. VshValue4 is added after scaling, so it shifts X in drawing units; with
        ' KTable5 300, VscValue 10 and VshValue4 5, X is 35.
        UlString += " (list (+ x1 " & Format(KTable5(CfIndex, i) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(C2Index / VscValue, "0") & "))"
        UlString += " (list (+ x1 " & Format(KTable5(CfIndex, i) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(HTable(CfIndex, i) / VscValue, "0") & "))"
        ' From HTable the outline rises by VbmTable(CfIndex, i, 37), crosses to KTable6, drops
        ' back to HTable and returns to the left edge.
        UlString += " (list (+ x1 " & Format(KTable5(CfIndex, i) / VscValue + VshValue4, "0") & ") (+ y1 " & Format((HTable(CfIndex, i) + VbmTable(CfIndex, i, 37)) / VscValue, "0") & "))"
        UlString += " (list (+ x1 " & Format(KTable6(CfIndex, i) / VscValue + VshValue4, "0") & ") (+ y1 " & Format((HTable(CfIndex, i) + VbmTable(CfIndex, i, 37)) / VscValue, "0") & "))"
        UlString += " (list (+ x1 " & Format(KTable6(CfIndex, i) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(HTable(CfIndex, i) / VscValue, "0") & "))"
        UlString += " (list (+ x1 " & Format(KTable5(CfIndex, i) / VscValue + VshValue4, "0") & ") (+ y1 " & Format(HTable(CfIndex, i) / VscValue, "0") & ")) _c" & UkString
    End Sub

    ''' <summary>
    ''' On opening the bolt menu, the selection CbIndex is turned into a bolt code. When one is
    ''' found the handler ends with only _boltCode set and Timer1 untouched.
    ''' </summary>
    Private Sub bolt_DropDownOpened(ByVal sender As Object, ByVal e As EventArgs) Handles BoltMenu.DropDownOpened
        Dim per As String
        'от клавы
        If CbIndex = 0 Then
            'нет болта
            per = MsgBox("Нет выбранного болта !", 16, "DWG Конструктор")
            Timer1.Enabled = True
            Exit Sub
        End If
        ' Indexes up to 24 read VbmTable, and higher ones read VbmTable1 after subtracting 24.
        ' Fix(n / 2 + 0.5) pairs the indexes: 1 and 2 give column 13, 3 and 4 give 14, 23 and 24
        ' give 24, and 25 gives column 13 of VbmTable1.
        If CbIndex < 25 Then
            _boltCode = VbmTable(CfIndex, CpIndex, Fix(CbIndex / 2 + 0.5) + 12)
        Else
            _boltCode = VbmTable1(CfIndex, CpIndex, Fix((CbIndex - 24) / 2 + 0.5) + 12)
        End If
        ' A code of 0 is treated as not chosen yet. The warning appears only while _buttonIndexB
        ' is 0, but Timer1 is re-enabled and the handler exits either way.
        If _boltCode = 0 Then
            If _buttonIndexB = 0 Then
                per = MsgBox("Предварительно выберите марку стали !", 16, "DWG Конструктор")
            End If
            Timer1.Enabled = True
            Exit Sub
        End If
    End Sub
End Class
#End If
