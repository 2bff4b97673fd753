' Draws a string of digits as small square stroke glyphs on Graf10 with _drawPen, either left to
' right or, when _alignMode is 1, bottom to top with each glyph turned a quarter turn. The
' form-level fields _pointX2 and _pointY2 act as a moving pen position that the routine first
' centres and then advances glyph by glyph. Each stroke is built in the shared point buffer iparr.
' When _drawMode is 1, the buffer is handed to ugol_povorot just before it is drawn. BugpFlag is
' raised for the whole drawing pass and lowered when the loop ends; horizontal "0" and "1" briefly
' lower it around their ugol_povorot call.
Option Strict Off
Option Explicit On
Partial Friend Class PlanForm
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Renders _digitText from the current pen position and leaves _pointX2/_pointY2 just past the
    ''' last glyph, so another call continues from there unless the caller resets them. Only the
    ''' characters "0" through "9" match a case. Any other character draws nothing and does not move
    ''' the pen, yet it still counts toward the centring offset.
    ''' </summary>
    Private Sub razmer()
        Dim sx1 As String
        Dim ii As Short

        ' Stays True for the whole loop, apart from the short lowered windows in horizontal "0"
        ' and "1", and is cleared after the last glyph.
        BugpFlag = True
        ' Centring assumes 8 pixels of advance per character. For "123" with _pointX2 = 100, the
        ' offset is 3 / 2 * 8 = 12, giving 88. The "/" is floating division, but Len / 2 * 8 is
        ' always a multiple of 4, so CInt never has to round.
        If _alignMode = 0 Then _pointX2 = CInt(_pointX2 - Len(_digitText) / 2 * 8)
        ' Vertical text grows upward from the pen (Y decreases), so the start is pushed down by
        ' half the run instead of left. For "12" with _pointY2 = 50, the start becomes 58.
        If _alignMode = 1 Then _pointY2 = CInt(_pointY2 + Len(_digitText) / 2 * 8)

        ' An empty _digitText gives Len = 0, so the loop is skipped and only the zero-size
        ' centring shift happens.
        For ii = 1 To Len(_digitText)
            sx1 = Mid(_digitText, ii, 1)
            ' Only _alignMode 1 takes the rotated branch. Mode 0 and every other value use the
            ' horizontal glyphs, and values other than 0 and 1 get no centring at all.
            If _alignMode = 1 Then GoTo icen4
            Select Case sx1
                Case "0"
                    ' A horizontal glyph cell is 4 pixels wide and 8 tall with its top-left corner
                    ' at the pen. The +8 advance at the end of each case leaves a 4-pixel gap
                    ' before the next digit.
                    iparr(0) = New Point(_pointX2, _pointY2)
                    iparr(1) = New Point(_pointX2 + 4, _pointY2)
                    iparr(2) = New Point(_pointX2 + 4, _pointY2 + 8)
                    iparr(3) = New Point(_pointX2, _pointY2 + 8)
                    If _drawMode = 1 Then
                        ' In horizontal "0" and "1" only, TrX1..TrY2 are loaded with the glyph's
                        ' bottom-to-top extent and BugpFlag is dropped just for this ugol_povorot
                        ' call, then raised again. The other digits call ugol_povorot with
                        ' BugpFlag still True and Tr values untouched.
                        BugpFlag = False : TrX1 = _pointX2 : TrX2 = _pointX2 + 4 : TrY1 = _pointY2 + 8 : TrY2 = _pointY2 : ugol_povorot() : BugpFlag = True
                    End If
                    Graf10.DrawPolygon(_drawPen, iparr)
                    _pointX2 = _pointX2 + 8
                Case "1"
                    ' Shifting left by 4 puts the single stroke (drawn at +4) on the original pen
                    ' x. Together with the +8 below, "1" advances only 4. Example: pen 100 becomes
                    ' 96, the stroke is drawn at x = 100, and the next digit starts at 104.
                    _pointX2 = _pointX2 - 4
                    iparr(0) = New Point(_pointX2 + 4, _pointY2)
                    iparr(2) = New Point(_pointX2 + 4, _pointY2 + 8)
                    If _drawMode = 1 Then
                        BugpFlag = False : TrX1 = _pointX2 + 4 : TrY1 = _pointY2 + 8 : TrX2 = _pointX2 + 4 : TrY2 = _pointY2 : ugol_povorot() : BugpFlag = True
                    End If
                    ' Only slots 0 and 2 are set and drawn here. Slots 1 and 3 keep whatever the
                    ' previous glyph left in them.
                    Graf10.DrawLine(_drawPen, iparr(0), iparr(2))
                    _pointX2 = _pointX2 + 8

                Case "2"
                    iparr(0) = New Point(_pointX2, _pointY2)
                    iparr(1) = New Point(_pointX2 + 4, _pointY2)
                    iparr(2) = New Point(_pointX2 + 4, _pointY2 + 4)
                    iparr(3) = New Point(_pointX2, _pointY2 + 4)
                    ' Each two-part digit is drawn as two separate DrawLines calls. The buffer is
                    ' rewritten between them, so each half is transformed and drawn on its own.
                    If _drawMode = 1 Then ugol_povorot()
                    Graf10.DrawLines(_drawPen, iparr)
                    iparr(0) = New Point(_pointX2, _pointY2 + 4)
                    iparr(1) = New Point(_pointX2, _pointY2 + 8)
                    iparr(2) = New Point(_pointX2 + 4, _pointY2 + 8)
                    ' The last point is repeated to fill the unused slot of iparr. The duplicate
                    ' only adds a zero-length segment, so the second stroke is an L from mid-left
                    ' down to bottom-right.
                    iparr(3) = New Point(_pointX2 + 4, _pointY2 + 8)
                    If _drawMode = 1 Then ugol_povorot()
                    Graf10.DrawLines(_drawPen, iparr)
                    _pointX2 = _pointX2 + 8

                Case "3"
                    iparr(0) = New Point(_pointX2, _pointY2)
                    iparr(1) = New Point(_pointX2 + 4, _pointY2)
                    iparr(2) = New Point(_pointX2 + 4, _pointY2 + 4)
                    iparr(3) = New Point(_pointX2, _pointY2 + 4)
                    If _drawMode = 1 Then ugol_povorot()
                    Graf10.DrawLines(_drawPen, iparr)
                    iparr(0) = New Point(_pointX2, _pointY2 + 4)
                    iparr(1) = New Point(_pointX2 + 4, _pointY2 + 4)
                    iparr(2) = New Point(_pointX2 + 4, _pointY2 + 8)
                    iparr(3) = New Point(_pointX2, _pointY2 + 8)
                    If _drawMode = 1 Then ugol_povorot()
                    Graf10.DrawLines(_drawPen, iparr)
                    _pointX2 = _pointX2 + 8

                Case "4"
                    iparr(0) = New Point(_pointX2, _pointY2)
                    iparr(1) = New Point(_pointX2, _pointY2 + 4)
                    iparr(2) = New Point(_pointX2 + 4, _pointY2 + 4)
                    iparr(3) = New Point(_pointX2 + 4, _pointY2)
                    If _drawMode = 1 Then ugol_povorot()
                    Graf10.DrawLines(_drawPen, iparr)
                    iparr(0) = New Point(_pointX2 + 4, _pointY2)
                    iparr(1) = New Point(_pointX2 + 4, _pointY2 + 8)
                    iparr(2) = New Point(_pointX2 + 4, _pointY2 + 8)
                    ' Both trailing slots repeat the bottom point, so this call yields just the
                    ' right-hand vertical stroke from top to bottom.
                    iparr(3) = New Point(_pointX2 + 4, _pointY2 + 8)
                    If _drawMode = 1 Then ugol_povorot()
                    Graf10.DrawLines(_drawPen, iparr)
                    _pointX2 = _pointX2 + 8

                Case "5"
                    iparr(0) = New Point(_pointX2 + 4, _pointY2)
                    iparr(1) = New Point(_pointX2, _pointY2)
                    iparr(2) = New Point(_pointX2, _pointY2 + 4)
                    iparr(3) = New Point(_pointX2 + 4, _pointY2 + 4)
                    If _drawMode = 1 Then ugol_povorot()
                    Graf10.DrawLines(_drawPen, iparr)
                    iparr(0) = New Point(_pointX2 + 4, _pointY2 + 4)
                    iparr(1) = New Point(_pointX2 + 4, _pointY2 + 8)
                    iparr(2) = New Point(_pointX2, _pointY2 + 8)
                    iparr(3) = New Point(_pointX2, _pointY2 + 8)
                    If _drawMode = 1 Then ugol_povorot()
                    Graf10.DrawLines(_drawPen, iparr)
                    _pointX2 = _pointX2 + 8

                Case "6"
                    iparr(0) = New Point(_pointX2 + 4, _pointY2)
                    iparr(1) = New Point(_pointX2, _pointY2)
                    iparr(2) = New Point(_pointX2, _pointY2 + 4)
                    iparr(3) = New Point(_pointX2 + 4, _pointY2 + 4)
                    If _drawMode = 1 Then ugol_povorot()
                    Graf10.DrawLines(_drawPen, iparr)
                    iparr(0) = New Point(_pointX2 + 4, _pointY2 + 4)
                    iparr(1) = New Point(_pointX2 + 4, _pointY2 + 8)
                    iparr(2) = New Point(_pointX2, _pointY2 + 8)
                    ' Same shape as "5" except that this final point returns to mid-left, closing
                    ' the lower loop.
                    iparr(3) = New Point(_pointX2, _pointY2 + 4)
                    If _drawMode = 1 Then ugol_povorot()
                    Graf10.DrawLines(_drawPen, iparr)
                    _pointX2 = _pointX2 + 8

                Case "7"
                    ' "7" starts one pixel left and then advances 8, so its net advance is 7 and
                    ' it sits one pixel closer to the previous digit.
                    _pointX2 = _pointX2 - 1
                    iparr(0) = New Point(_pointX2, _pointY2)
                    iparr(1) = New Point(_pointX2 + 4, _pointY2)
                    iparr(2) = New Point(_pointX2 + 4, _pointY2 + 8)
                    iparr(3) = New Point(_pointX2 + 4, _pointY2 + 8)
                    If _drawMode = 1 Then ugol_povorot()
                    Graf10.DrawLines(_drawPen, iparr)
                    _pointX2 = _pointX2 + 8

                Case "8"
                    iparr(0) = New Point(_pointX2, _pointY2)
                    iparr(1) = New Point(_pointX2 + 4, _pointY2)
                    iparr(2) = New Point(_pointX2 + 4, _pointY2 + 8)
                    iparr(3) = New Point(_pointX2, _pointY2 + 8)
                    If _drawMode = 1 Then ugol_povorot()
                    Graf10.DrawPolygon(_drawPen, iparr)
                    iparr(0) = New Point(_pointX2, _pointY2 + 4)
                    iparr(1) = New Point(_pointX2 + 4, _pointY2 + 4)
                    ' Three identical points after the first make this a single horizontal bar
                    ' across the middle of the rectangle drawn above.
                    iparr(2) = New Point(_pointX2 + 4, _pointY2 + 4)
                    iparr(3) = New Point(_pointX2 + 4, _pointY2 + 4)
                    If _drawMode = 1 Then ugol_povorot()
                    Graf10.DrawLines(_drawPen, iparr)
                    _pointX2 = _pointX2 + 8

                Case "9"
                    iparr(0) = New Point(_pointX2 + 4, _pointY2 + 4)
                    iparr(1) = New Point(_pointX2 + 4, _pointY2)
                    iparr(2) = New Point(_pointX2, _pointY2)
                    iparr(3) = New Point(_pointX2, _pointY2 + 4)
                    If _drawMode = 1 Then ugol_povorot()
                    Graf10.DrawLines(_drawPen, iparr)
                    iparr(0) = New Point(_pointX2, _pointY2 + 4)
                    iparr(1) = New Point(_pointX2 + 4, _pointY2 + 4)
                    iparr(2) = New Point(_pointX2 + 4, _pointY2 + 8)
                    iparr(3) = New Point(_pointX2, _pointY2 + 8)
                    If _drawMode = 1 Then ugol_povorot()
                    Graf10.DrawLines(_drawPen, iparr)
                    _pointX2 = _pointX2 + 8

            End Select
            ' Skips the rotated branch so that each character is drawn by exactly one of the two
            ' Select blocks.
            GoTo icen5
icen4:
            ' Each rotated glyph is the horizontal one mapped by (dx, dy) to (dy, -dx), so it
            ' occupies 8 wide by 4 tall above the pen (from Y-4 to Y) and reads bottom to top.
            ' Example: the horizontal "2" point (4, 8) becomes (8, -4), which matches iparr(2) in
            ' this case's second stroke.
            Select Case sx1
                Case "0"
                    iparr(0) = New Point(_pointX2, _pointY2 - 4)
                    iparr(1) = New Point(_pointX2 + 8, _pointY2 - 4)
                    iparr(2) = New Point(_pointX2 + 8, _pointY2)
                    iparr(3) = New Point(_pointX2, _pointY2)
                    If _drawMode = 1 Then ugol_povorot()
                    Graf10.DrawPolygon(_drawPen, iparr)
                    ' The pen moves up 8 pixels per digit, mirroring the +8 step in x used by the
                    ' horizontal branch.
                    _pointY2 = _pointY2 - 8
                Case "1"
                    ' Mirrors the horizontal "1": +4 then -8 gives a net advance of 4. The stroke
                    ' at _pointY2 - 4 lands on the pen's original y.
                    _pointY2 = _pointY2 + 4
                    iparr(0) = New Point(_pointX2, _pointY2 - 4)
                    iparr(1) = New Point(_pointX2 + 8, _pointY2 - 4)
                    ' Slots 1 through 3 all hold the same end point, so DrawLines yields one bar
                    ' from x to x + 8.
                    iparr(2) = New Point(_pointX2 + 8, _pointY2 - 4)
                    iparr(3) = New Point(_pointX2 + 8, _pointY2 - 4)
                    If _drawMode = 1 Then ugol_povorot()
                    Graf10.DrawLines(_drawPen, iparr)
                    _pointY2 = _pointY2 - 8

                Case "2"
                    iparr(0) = New Point(_pointX2, _pointY2)
                    iparr(1) = New Point(_pointX2, _pointY2 - 4)
                    iparr(2) = New Point(_pointX2 + 4, _pointY2 - 4)
                    iparr(3) = New Point(_pointX2 + 4, _pointY2)
                    If _drawMode = 1 Then ugol_povorot()
                    Graf10.DrawLines(_drawPen, iparr)
                    iparr(0) = New Point(_pointX2 + 4, _pointY2)
                    iparr(1) = New Point(_pointX2 + 8, _pointY2)
                    iparr(2) = New Point(_pointX2 + 8, _pointY2 - 4)
                    iparr(3) = New Point(_pointX2 + 8, _pointY2 - 4)
                    If _drawMode = 1 Then ugol_povorot()
                    Graf10.DrawLines(_drawPen, iparr)
                    _pointY2 = _pointY2 - 8

                Case "3"
                    iparr(0) = New Point(_pointX2, _pointY2)
                    iparr(1) = New Point(_pointX2, _pointY2 - 4)
                    iparr(2) = New Point(_pointX2 + 4, _pointY2 - 4)
                    iparr(3) = New Point(_pointX2 + 4, _pointY2)
                    If _drawMode = 1 Then ugol_povorot()
                    Graf10.DrawLines(_drawPen, iparr)
                    iparr(0) = New Point(_pointX2 + 4, _pointY2)
                    iparr(1) = New Point(_pointX2 + 4, _pointY2 - 4)
                    iparr(2) = New Point(_pointX2 + 8, _pointY2 - 4)
                    iparr(3) = New Point(_pointX2 + 8, _pointY2)
                    If _drawMode = 1 Then ugol_povorot()
                    Graf10.DrawLines(_drawPen, iparr)
                    _pointY2 = _pointY2 - 8

                Case "4"
                    iparr(0) = New Point(_pointX2, _pointY2)
                    iparr(1) = New Point(_pointX2 + 4, _pointY2)
                    iparr(2) = New Point(_pointX2 + 4, _pointY2 - 4)
                    iparr(3) = New Point(_pointX2, _pointY2 - 4)
                    If _drawMode = 1 Then ugol_povorot()
                    Graf10.DrawLines(_drawPen, iparr)
                    iparr(0) = New Point(_pointX2, _pointY2 - 4)
                    iparr(1) = New Point(_pointX2 + 8, _pointY2 - 4)
                    iparr(2) = New Point(_pointX2 + 8, _pointY2 - 4)
                    iparr(3) = New Point(_pointX2 + 8, _pointY2 - 4)
                    If _drawMode = 1 Then ugol_povorot()
                    Graf10.DrawLines(_drawPen, iparr)
                    _pointY2 = _pointY2 - 8

                Case "5"
                    iparr(0) = New Point(_pointX2, _pointY2 - 4)
                    iparr(1) = New Point(_pointX2, _pointY2)
                    iparr(2) = New Point(_pointX2 + 4, _pointY2)
                    iparr(3) = New Point(_pointX2 + 4, _pointY2 - 4)
                    If _drawMode = 1 Then ugol_povorot()
                    Graf10.DrawLines(_drawPen, iparr)
                    iparr(0) = New Point(_pointX2 + 4, _pointY2 - 4)
                    iparr(1) = New Point(_pointX2 + 8, _pointY2 - 4)
                    iparr(2) = New Point(_pointX2 + 8, _pointY2)
                    iparr(3) = New Point(_pointX2 + 8, _pointY2)
                    If _drawMode = 1 Then ugol_povorot()
                    Graf10.DrawLines(_drawPen, iparr)
                    _pointY2 = _pointY2 - 8

                Case "6"
                    iparr(0) = New Point(_pointX2, _pointY2 - 4)
                    iparr(1) = New Point(_pointX2, _pointY2)
                    iparr(2) = New Point(_pointX2 + 4, _pointY2)
                    iparr(3) = New Point(_pointX2 + 4, _pointY2 - 4)
                    If _drawMode = 1 Then ugol_povorot()
                    Graf10.DrawLines(_drawPen, iparr)
                    iparr(0) = New Point(_pointX2 + 4, _pointY2 - 4)
                    iparr(1) = New Point(_pointX2 + 8, _pointY2 - 4)
                    iparr(2) = New Point(_pointX2 + 8, _pointY2)
                    iparr(3) = New Point(_pointX2 + 4, _pointY2)
                    If _drawMode = 1 Then ugol_povorot()
                    Graf10.DrawLines(_drawPen, iparr)
                    _pointY2 = _pointY2 - 8

                Case "7"
                    ' Mirrors the horizontal "7" shift: +1 then -8 gives a net upward advance of 7
                    ' pixels.
                    _pointY2 = _pointY2 + 1
                    iparr(0) = New Point(_pointX2, _pointY2)
                    iparr(1) = New Point(_pointX2, _pointY2 - 4)
                    iparr(2) = New Point(_pointX2 + 8, _pointY2 - 4)
                    iparr(3) = New Point(_pointX2 + 8, _pointY2 - 4)
                    If _drawMode = 1 Then ugol_povorot()
                    Graf10.DrawLines(_drawPen, iparr)
                    _pointY2 = _pointY2 - 8

                Case "8"
                    iparr(0) = New Point(_pointX2, _pointY2 - 4)
                    iparr(1) = New Point(_pointX2 + 8, _pointY2 - 4)
                    iparr(2) = New Point(_pointX2 + 8, _pointY2)
                    iparr(3) = New Point(_pointX2, _pointY2)
                    If _drawMode = 1 Then ugol_povorot()
                    Graf10.DrawPolygon(_drawPen, iparr)
                    ' The three repeated points reduce this to one vertical divider at x + 4,
                    ' which is the rotated middle bar of the "8".
                    iparr(0) = New Point(_pointX2 + 4, _pointY2)
                    iparr(1) = New Point(_pointX2 + 4, _pointY2 - 4)
                    iparr(2) = New Point(_pointX2 + 4, _pointY2 - 4)
                    iparr(3) = New Point(_pointX2 + 4, _pointY2 - 4)
                    If _drawMode = 1 Then ugol_povorot()
                    Graf10.DrawLines(_drawPen, iparr)
                    _pointY2 = _pointY2 - 8

                Case "9"
                    iparr(0) = New Point(_pointX2 + 4, _pointY2 - 4)
                    iparr(1) = New Point(_pointX2, _pointY2 - 4)
                    iparr(2) = New Point(_pointX2, _pointY2)
                    iparr(3) = New Point(_pointX2 + 4, _pointY2)
                    If _drawMode = 1 Then ugol_povorot()
                    Graf10.DrawLines(_drawPen, iparr)
                    iparr(0) = New Point(_pointX2 + 4, _pointY2)
                    iparr(1) = New Point(_pointX2 + 4, _pointY2 - 4)
                    iparr(2) = New Point(_pointX2 + 8, _pointY2 - 4)
                    iparr(3) = New Point(_pointX2 + 8, _pointY2)
                    If _drawMode = 1 Then ugol_povorot()
                    Graf10.DrawLines(_drawPen, iparr)
                    _pointY2 = _pointY2 - 8
            End Select
' Both branches meet here before the next character, so the advanced pen position carries into the
' next iteration.
icen5:
        Next ii
        ' Lowered only after every character has been processed.
        BugpFlag = False
    End Sub
End Class
