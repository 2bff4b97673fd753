Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class MainForm2
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Descriptor entries: a leading shape code, then sizes separated by "_", then a four-character
    ''' position number at the end.
    ''' </summary>
    Public WithEvents Combo5 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Position numbers; risvd draws one 32-unit table row per item, in list order.
    ''' </summary>
    Public WithEvents Combo6 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Emits the whole table, starting from a picked top-right corner. The Lisp variables x1 and y1
    ''' track the current row's top-right corner. Every row draws its frame and then returns x1 and
    ''' y1 to that corner, so the sketch and label offsets are all measured from the right edge.
    ''' </summary>
    Private Sub risvd()
        UlString = UlString + "(command ""_-lweight"" """ + acad.Text2.Item(5).Text + """ )" + UkString
        UlString = UlString + "( setq xy1 ( getpoint ""Укажите правый верхний угол таблицы ведомости деталей :"" ))" + UkString
        UlString = UlString + "( setq x1  ( car xy1))" + UkString
        UlString = UlString + "( setq y1  ( cadr xy1))" + UkString
        UlString = UlString + "(command ""_text"" (list (- x1 90) (+ y1 15)) ""7"" ""0"" ""Ведомость деталей"")" + UkString
        UlString = UlString + "(command ""_-lweight"" """ + acad.Text2.Item(14).Text + """ )" + UkString
        UlString = UlString + "(command ""_text"" (list (- x1 85) (- y1 9)) ""3.5"" ""0"" ""Поз."")" + UkString
        UlString = UlString + "(command ""_text"" (list (- x1 43) (- y1 9)) ""3.5"" ""0"" ""Эскиз"")" + UkString
        UlString = UlString + "(command ""_-lweight"" """ + acad.Text2.Item(12).Text + """ )" + UkString
        ' Header frame 90 wide and 15 high, with a divider 20 from its left edge separating the
        ' position column from the 70-wide sketch column.
        UlString = UlString + "(command ""_line"" xy1 ""@-90,0"" ""@0,-15"" ""@20,0"" ""@0,15"" ""@0,-15"" ""@70,0"" ""@0,15"" ""@0,-15"" _c)" + UkString
        ' Moves y1 down to the bottom of the header, which is the top of the first row.
        UlString = UlString + "( setq y1  (- y1 15))" + UkString
        UlString = UlString + "( setq x2  (- x1 0))" + UkString
        UlString = UlString + "( setq y2  (- y1 0))" + UkString
        Dim vz1 As String
        Dim vz2 As Integer
        Dim vz3, vz4, vz5 As String
        Dim vz6, ddi As Short
        Dim s5 As String
        Dim n1, n5, n6, n7, n8, i1 As Short
        For i1 = 1 To Combo6.Items.Count
            n6 = Val(VB6.GetItemString(Combo6, i1 - 1))
            For n1 = 0 To Combo5.Items.Count - 1
                ' Finds the descriptor whose last four characters equal this position; e.g.
                ' "2_60_40_130_0012" matches position 12.
                If Val(Microsoft.VisualBasic.Right(VB6.GetItemString(Combo5, n1), 4)) = n6 Then
                    ' Val stops at the first "_", so the example gives shape code 2.
                    n5 = Val(VB6.GetItemString(Combo5, n1))
                    ' Drops the code and its separator; the example leaves "60_40_130_0012", so
                    ' ddi is 60.
                    s5 = Microsoft.VisualBasic.Right(VB6.GetItemString(Combo5, n1), Len(VB6.GetItemString(Combo5, n1)) - 2)
                    ddi = Val(s5)
                    vz6 = InStr(1, s5, "_")
                    s5 = Microsoft.VisualBasic.Right(s5, Len(s5) - vz6)
                    ' After the next "_" the example yields n8 = 40.
                    n8 = Val(s5)
                    ' Shapes 3 and 5 take only two sizes, so n7 is not parsed for them.
                    If n5 = 3 Or n5 = 5 Then Exit For
                    vz6 = InStr(1, s5, "_")
                    s5 = Microsoft.VisualBasic.Right(s5, Len(s5) - vz6)
                    n7 = Val(s5)
                    ' When unchecked, n7 is raised to the next multiple of 10 and always
                    ' increases: 123 gives 130, and 120 also gives 130.
                    If HomMenuItem.Checked = False Then n7 = Int(n7 / 10) * 10 + 10
                    Exit For
                End If
            Next
            UlString = UlString + "( setq x2  (- x1 86))" + UkString
            UlString = UlString + "( setq y2  (- y1 18))" + UkString
            UlString = UlString + "(command ""_-lweight"" """ + acad.Text2.Item(14).Text + """ )" + UkString
            ' Str puts a leading space before non-negative numbers, so the label carries extra
            ' spaces.
            UlString = UlString + "(command ""_text"" (list x2 y2) ""3.5"" ""0"" "" " + Str(n6) + " "" )" + UkString
            UlString = UlString + "(command ""_-lweight"" """ + acad.Text2.Item(12).Text + """ )" + UkString
            UlString = UlString + "(setq xy1 (list  x1 y1))" + UkString
            ' Draws the row's verticals at the right edge, 70 from it and 90 from it; each is as
            ' tall as the row.
            UlString = UlString + "(command ""_line"" xy1 ""@0,-32"" _c)" + UkString
            UlString = UlString + "( setq x1  (- x1 70))" + UkString
            UlString = UlString + "(setq xy1 (list x1 y1))" + UkString
            UlString = UlString + "(command ""_line"" xy1 ""@0,-32"" _c)" + UkString
            UlString = UlString + "( setq x1  (- x1 20))" + UkString
            UlString = UlString + "(setq xy1 (list x1 y1))" + UkString
            UlString = UlString + "(command ""_line"" xy1 ""@0,-32"" _c)" + UkString
            UlString = UlString + "( setq y1  (- y1 32))" + UkString
            UlString = UlString + "(setq xy1 (list x1 y1))" + UkString
            UlString = UlString + "(command ""_-lweight"" """ + acad.Text2.Item(13).Text + """ )" + UkString
            UlString = UlString + "(command ""_line"" xy1 ""@90,0"" _c)" + UkString
            ' Restores x1 and y1 to the row's top-right corner, so the sketch code below can use
            ' fixed offsets.
            UlString = UlString + "( setq x1  (+ x1 90))" + UkString
            UlString = UlString + "( setq y1  (+ y1 32))" + UkString
            UlString = UlString + "(setq xy1 (list x1 y1))" + UkString
            UlString = UlString + "(command ""_-lweight"" """ + acad.Text2.Item(14).Text + """ )" + UkString
            vz5 = Str(ddi)
            vz4 = Str(n8)
            vz3 = Str(n7)
            If n5 = 1 Or n5 = 4 Then
                ' Shapes 1 and 4 split the remaining length: n7=130, ddi=10 and n8=20 give
                ' Int((130-20-40)/2) = 35.
                vz3 = Str(Int((n7 - ddi * 2 - n8 * 2) / 2))
                UlString = UlString + "( setq x2  (- x1 44))" + UkString
                UlString = UlString + "( setq y2  (- y1 7))" + UkString
                UlString = UlString + "(setq xy2 (list  x2 y2))"
                ' Open frame 20 by 20 with a short hooked end at its top-left.
                UlString = UlString + "(command ""_line"" xy2 ""@0,-20"" ""@20,0"" ""@0,20"" ""@-23,0""  ""@3,0"" ""@0,3"" _c)" + UkString
                UlString = UlString + "( setq x2  (- x1 43))" + UkString
                UlString = UlString + "( setq y2  (- y1 23))" + UkString
                UlString = UlString + "(command ""_text"" (list x2 y2) ""3.5"" ""0"" "" " + vz4 + " "" )" + UkString
                UlString = UlString + "( setq x2  (- x1 43))" + UkString
                UlString = UlString + "( setq y2  (- y1 5))" + UkString
                UlString = UlString + "(command ""_text"" (list x2 y2) ""3.5"" ""0"" "" " + Str(Val(vz4) + Val(vz3)) + " "" )" + UkString
                UlString = UlString + "( setq x2  (- x1 21))" + UkString
                UlString = UlString + "( setq y2  (- y1 20))" + UkString
                UlString = UlString + "(command ""_text"" (list x2 y2) ""3.5"" ""0"" "" " + vz5 + " "" )" + UkString
                UlString = UlString + "( setq x2  (- x1 60))" + UkString
                UlString = UlString + "( setq y2  (- y1 18))" + UkString
                UlString = UlString + "(command ""_text"" (list x2 y2) ""3.5"" ""0"" "" " + Str(Val(vz5) + Val(vz3)) + " "" )" + UkString
            End If
            If n5 = 3 Or n5 = 5 Then
                UlString = UlString + "( setq x2  (- x1 41))" + UkString
                UlString = UlString + "( setq y2  (- y1 18))" + UkString
                UlString = UlString + "(setq xy2 (list  x2 y2))" + UkString
                UlString = UlString + "(command ""_line"" xy2 ""@-3,0"" ""@0,3"" ""@20,0"" ""@0,3"" ""@-3,0"" _c)" + UkString
                UlString = UlString + "( setq x2  (- x1 43))" + UkString
                UlString = UlString + "( setq y2  (- y1 13))" + UkString
                UlString = UlString + "(command ""_text"" (list x2 y2) ""3.5"" ""0"" "" " + vz5 + " "" )" + UkString
                UlString = UlString + "( setq x2  (- x1 21))" + UkString
                UlString = UlString + "( setq y2  (- y1 15))" + UkString
                UlString = UlString + "(command ""_text"" (list x2 y2) ""3.5"" ""0"" "" " + Format((Val(vz4) - Val(vz5)) / 2, "0") + " "" )" + UkString
                UlString = UlString + "( setq x2  (- x1 55))" + UkString
                UlString = UlString + "( setq y2  (- y1 18))" + UkString
                UlString = UlString + "(command ""_text"" (list x2 y2) ""3.5"" ""0"" "" " + Format((Val(vz4) - Val(vz5)) / 2, "0") + " "" )" + UkString
            End If
            If n5 = 2 Then
                ' Slope length from the half-width and the height. Assigning it to an Integer
                ' rounds it: ddi=10 and n8=20 give sqrt(425) ≈ 20.6, stored as 21.
                vz2 = Math.Sqrt((ddi / 2) ^ 2 + n8 ^ 2)
                If HomMenuItem.Checked = True And Microsoft.VisualBasic.Right(Str(vz2), 1) <> 0 Then vz2 = Int(vz2 / 10) * 10 + 10
                vz4 = Format(vz2, "0")
                ' Remaining straight length at each end: n7=130 and vz2=30 give 35.
                vz2 = (n7 - vz2 * 2) / 2
                vz1 = Format(vz2, "0")
                UlString = UlString + "( setq x2  (- x1 51))" + UkString
                UlString = UlString + "( setq y2  (- y1 23))" + UkString
                UlString = UlString + "(setq xy2 (list  x2 y2))" + UkString
                ' Peaked outline whose two 20-unit slopes are labelled with vz4 and whose ends are
                ' labelled with vz1.
                UlString = UlString + "(command ""_line"" xy2 ""@-3,-3"" ""@-3,3"" ""@20,20"" ""@20,-20"" ""@-3,-3"" ""@-3,3"" _c)" + UkString
                UlString = UlString + "( setq x2  (- x1 25))" + UkString
                UlString = UlString + "( setq y2  (- y1 13))" + UkString
                UlString = UlString + "(command ""_text"" (list x2 y2) ""3.5"" ""0"" "" " + vz4 + " "" )" + UkString
                UlString = UlString + "( setq x2  (- x1 60))" + UkString
                UlString = UlString + "( setq y2  (- y1 13))" + UkString
                UlString = UlString + "(command ""_text"" (list x2 y2) ""3.5"" ""0"" "" " + vz4 + " "" )" + UkString
                UlString = UlString + "( setq x2  (- x1 33))" + UkString
                UlString = UlString + "( setq y2  (- y1 26))" + UkString
                UlString = UlString + "(command ""_text"" (list x2 y2) ""3.5"" ""0"" "" " + vz1 + " "" )" + UkString
                UlString = UlString + "( setq x2  (- x1 49))" + UkString
                UlString = UlString + "( setq y2  (- y1 26))" + UkString
                UlString = UlString + "(command ""_text"" (list x2 y2) ""3.5"" ""0"" "" " + vz1 + " "" )" + UkString
            End If
            ' Moves down one row height; xy1 keeps the top-right corner of the row just drawn.
            UlString = UlString + "( setq y1  (- y1 32))" + UkString
        Next
        UlString = UlString + "(command ""_-lweight"" """ + acad.Text2.Item(12).Text + """ )" + UkString
        ' xy1 is still the last row's top-right corner, so this traces that row's right edge and
        ' then its bottom.
        UlString = UlString + "(command ""_line"" xy1 ""@0,-32"" ""@-90,0"" _c)" + UkString
    End Sub
    ''' <summary>
    ''' Appends to any text already pending; the Lisp variables x1 and y1 get the picked lower-left
    ''' corner of the column base.
    ''' </summary>
    Private Sub WriteFootingPromptHeader()
        _pendingCommands = _pendingCommands + usselt2 + UkString
        _pendingCommands = _pendingCommands + "(setvar ""celtype"" """ + acad.Combo1.Item(1).Text + """)" + UkString
        _pendingCommands = _pendingCommands + "(command ""_-lweight"" """ + acad.Text2.Item(1).Text + """ )" + UkString
        ' Turns object snap off so that later relative points are not snapped.
        _pendingCommands = _pendingCommands + "(command ""_osnap"" ""_non"")" + UkString
        _pendingCommands = _pendingCommands + "( setq xy1 ( getpoint ""Укажите левый нижний угол подколонника:"" ))" + UkString
        _pendingCommands = _pendingCommands + "( setq x1  ( car xy1))" + UkString
        _pendingCommands = _pendingCommands + "( setq y1  ( cadr xy1))" + UkString
    End Sub
    ''' <summary>
    ''' Starts _pendingCommands anew with the same style setup but with no point prompt, discarding
    ''' anything pending before.
    ''' </summary>
    Private Sub risog1()
        _pendingCommands = usselt2 + UkString
        _pendingCommands = _pendingCommands + "(setvar ""celtype"" """ + acad.Combo1.Item(1).Text + """)" + UkString
        _pendingCommands = _pendingCommands + "(command ""_-lweight"" """ + acad.Text2.Item(1).Text + """ )" + UkString
    End Sub
End Class
