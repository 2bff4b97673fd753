' Handles mouse activity on the plan drawing panel. On each move the plan is repainted through
' ris(), and overlays are then drawn on a copy of the panel image: a dashed work-zone rectangle, a
' circle or bracket marker around the pile under the cursor, and lines from the cursor to the
' nearest one or two wells listed in the sh_skv grid. The chosen wells are left in form fields
' (spre1, spre2, isbl, sisbl, iivar, the saved distances and mouse position), where they stay
' after the handler returns. On release, the offset from the point stored in lcormausx/lcormausy
' becomes luvelx/luvely and the plan is redrawn. The timer gives one delayed redraw per enabling.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class PlanForm
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' When checked, a second well is searched for and joined to the first. When unchecked, the
    ''' filter further down keeps only the nearest well.
    ''' </summary>
    Public WithEvents TwoWellSectionCheck As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Works together with ToolStripButton28 to enable the pile marker drawn while wells are being
    ''' picked.
    ''' </summary>
    Public WithEvents CapsOnSectionCheck As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' One-shot timer: its Tick handler disables it before redrawing.
    ''' </summary>
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    ''' <summary>
    ''' Loaded from view3.ico on the first mouse release that needs it, then reused for later
    ''' releases.
    ''' </summary>
    Private _viewCursor As System.Windows.Forms.Cursor

    Private Sub P1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DrawingPanel.MouseMove
        Dim ri6, ire6, sire6, stmp6 As String
        Dim i6 As Short

        ' b_mouse guards against reentry, because ris() and MsgBox can let another MouseMove run
        ' before this one finishes. Every exit path resets it, including the error handler at 455.
        If b_mouse = True Then Exit Sub
        b_mouse = True
        ' MouseButtons.Left is &H100000, so the left button gives 1 and the right button
        ' (&H200000) gives 2.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim X As Single = eventArgs.X
        Dim Y As Single = eventArgs.Y
        On Error GoTo 455
        If irazch = 1 Or irisvhod = 1 Or irisvhod1 = 1 Then b_mouse = False : Exit Sub
        ' Rows includes the header row, so a value of 1 or less means one of the two grids has no
        ' data rows and nothing can be picked.
        If sh_skv.MS1.Rows <= 1 Or sh_f.MS1.Rows <= 1 Then b_mouse = False : Exit Sub

        ' Work-zone drag: after ris() repaints, the rectangle from the stored corner (lrabzonex1,
        ' lrabzoney1) to the cursor is drawn as four dashed lines.
        If DrawingPanel.Cursor Is Cursors.Cross And irabzone = 2 Then
            ris()
            Dim bitMap As System.Drawing.Bitmap
            Dim gr As System.Drawing.Graphics

            bitMap = New System.Drawing.Bitmap(DrawingPanel.Image)
            gr = Graphics.FromImage(bitMap)
            _drawPen.Width = 1
            _drawPen.Color = ColorTranslator.FromOle(&HFF00FF)
            _drawPen.DashStyle = Drawing2D.DashStyle.Dash
            gr.DrawLine(_drawPen, lrabzonex1, lrabzoney1, X, lrabzoney1)
            gr.DrawLine(_drawPen, lrabzonex1, Y, X, Y)
            gr.DrawLine(_drawPen, lrabzonex1, lrabzoney1, lrabzonex1, Y)
            gr.DrawLine(_drawPen, X, lrabzoney1, X, Y)
            DrawingPanel.Image = bitMap
            gr.Dispose()
            gr = Nothing
            bitMap = Nothing
        End If

        Dim i, ii, ii2 As Short
        Dim lpl As Integer

        ' Hover highlight: when the cursor is over a pile, a dashed circle is drawn around it.
        If ToolStripButton16.Checked = True And ToolBar.Items(16).Enabled = True And iuvel = 1 Then

            ' Unless Shift is 10, the plan is repainted with iplan set to -1 for that one call,
            ' and iplan is then restored to 0.
            If Not (Shift = 10) Then iplan = -1 : ris() : iplan = 0


            Dim bitMap As System.Drawing.Bitmap
            Dim gr As System.Drawing.Graphics

            bitMap = New System.Drawing.Bitmap(DrawingPanel.Image)
            gr = Graphics.FromImage(bitMap)
            ' ii2 holds the current grid row and is restored for each row that is not hit, so
            ' after a hit the grid is left on the pile under the cursor.
            sh_f.MS1.Col = 1
            ii2 = sh_f.MS1.Row
            For ii = 1 To sh_f.MS1.Rows - 1
                sh_f.MS1.Row = ii
                If sh_f.MS1.Text = "*" Or Val(sh_f.MS1.Text) = 0 Then GoTo 5622
                ' The cursor must lie strictly inside a box centred on the pile, with width sros
                ' column 3 and height column 4, each times 1000 times _scale. For example, width
                ' 0.4 at _scale 0.05 gives a half-width of 0.4*1000/2*0.05 = 10 pixels, so X must
                ' be within 10 of _pileXs. Rows with a non-positive width never match.
                If _pileXs(ii) - Val(sros(IshFTable(ii), 3)) * 1000 / 2 * _scale < X And _pileXs(ii) + Val(sros(IshFTable(ii), 3)) / 2 * 1000 * _scale > X _
                   And lprfy(ii) - Val(sros(IshFTable(ii), 4)) / 2 * 1000 * _scale < Y And lprfy(ii) + Val(sros(IshFTable(ii), 4)) / 2 * 1000 * _scale > Y And Val(sros(IshFTable(ii), 3)) > 0 Then
                    _drawPen.Width = 3
                    _drawPen.Color = ColorTranslator.FromOle(&H80FF&)
                    _drawPen.DashStyle = Drawing2D.DashStyle.Dash
                    sh_f.MS1.Col = 5
                    ' The radius is the value in column 5 of the pile row, scaled by 1000*_scale,
                    ' so the circle's bounding box is twice that radius on each side.
                    gr.DrawEllipse(_drawPen, CInt(_pileXs(ii) - Val(sh_f.MS1.Text) * _scale * 1000), CInt(lprfy(ii) - Val(sh_f.MS1.Text) * _scale * 1000), CInt(Val(sh_f.MS1.Text) * _scale * 1000 * 2), CInt(Val(sh_f.MS1.Text) * _scale * 1000 * 2))
                    DrawingPanel.Image = bitMap
                    gr.Dispose()
                    gr = Nothing
                    bitMap = Nothing
                    Exit For
                Else : sh_f.MS1.Row = ii2
                End If
5622:       Next ii
            ' After a hit, gr and bitMap are already Nothing and the bitmap belongs to the panel,
            ' so only a miss leaves them to be disposed here.
            If gr IsNot Nothing Then gr.Dispose()
            If bitMap IsNot Nothing Then bitMap.Dispose()
        End If

        If (i_trans_plan = 3) Then
            _planMouseX = X
            lypl = Y
            ri6 = ""
            i6 = 0
            i6 = 1
            ' In base-point mode the first point is fixed at (_baseX, lprby). For example, a base
            ' at (100,100) with the cursor at (130,140) gives lpl = 50.
            lpl = CInt(Math.Sqrt((Math.Abs(_baseX) - Math.Abs(_planMouseX)) ^ 2 + (Math.Abs(lprby) - Math.Abs(lypl)) ^ 2))
            _distance1 = lpl
            _point1X = _baseX
            _point1Y = lprby
            isbl = 1
            _firstWellIndex = 1
        Else
            If ToolStripButton28.Checked = True Or ToolStripButton27.Checked = True _
            Or Shift = 10 Or (DrawingPanel.Cursor Is Cursors.Default And iuvel = 1 And ToolStripButton28.Checked = False And ToolStripButton27.Checked = False) Then

                If DrawingPanel.Cursor Is Cursors.Default And iuvel = 1 And ToolStripButton28.Checked = False And ToolStripButton27.Checked = False _
                   And Not (Shift = 10) Then
                    iplan = -1 : iplan1 = 1 : ris()
                    iplan = 0 : iplan1 = 0
                    GoTo 4534
                End If

                If Not (Shift = 10) Then iplan = -1 : ris() : iplan = 0

                Dim iiskv As Short
                ' The selected well row is saved here and restored at 232, because the scans below
                ' move sh_skv.MS1.Row.
                iiskv = sh_skv.MS1.Row
                _planMouseX = X
                lypl = Y
                sh_skv.MS1.Col = 0
                ri6 = ""
                i6 = 0
                For ii = 1 To sh_skv.MS1.Rows - 1
                    ' When a work zone is set (lrabzonex1 not -1) and irabzone is 0, wells outside
                    ' the zone bounds are ignored.
                    If lrabzonex1 <> -1 And irabzone = 0 Then
                        If lprsx(ii) < lrabzonex1_ Or lprsx(ii) > lrabzonex2_ Then GoTo 444
                        If lprsy(ii) < lrabzoney1_ Or lprsy(ii) > lrabzoney2_ Then GoTo 444
                    End If
                    ' i6 is set after the "*" check, so only wells that can be picked count as
                    ' found.
                    sh_skv.MS1.Row = ii
                    If VB.Right(sh_skv.MS1.Text, 1) = "*" Then GoTo 444
                    i6 = 1
                    ' The distance is taken between absolute coordinate values. Because the test
                    ' at 126 is a strict <, the first of several equally near wells wins.
                    lpl = CInt(Math.Sqrt((Math.Abs(lprsx(ii)) - Math.Abs(_planMouseX)) ^ 2 + (Math.Abs(lprsy(ii)) - Math.Abs(lypl)) ^ 2))
                    If ri6 = "" Then _distance1 = lpl : _point1X = lprsx(ii) : _point1Y = lprsy(ii) : ri6 = sh_skv.MS1.Text : isbl = ii : sh_skv.MS1.Col = 1 : sisbl = sh_skv.MS1.Text : sh_skv.MS1.Col = 0 : _firstWellIndex = ii : GoTo 444
                    If lpl < _distance1 Then _distance1 = lpl : _point1X = lprsx(ii) : _point1Y = lprsy(ii) : ri6 = sh_skv.MS1.Text : isbl = ii : sh_skv.MS1.Col = 1 : sisbl = sh_skv.MS1.Text : sh_skv.MS1.Col = 0 : _firstWellIndex = ii
444:            Next ii

                ' No pickable well was found: both pick tools are unchecked, a critical message is
                ' shown and b_riss is set before leaving.
                If i6 = 0 Then
                    ToolStripButton28.Checked = False
                    ToolStripButton27.Checked = False
                    b_mouse = False
                    MsgBox("Внимание. В рабочей области не найдены скважины.", MsgBoxStyle.Critical, "Ближайшие скважины")
                    b_riss = True
                    Exit Sub
                End If

                sh_skv.MS1.Col = 0
                Dim iivar As Short
                ire6 = ""
                _secondWellIndex = -1
                ' The second scan skips the first well by name, so any row whose text equals ri6
                ' is excluded too. _secondWellIndex stays -1 when no candidate is left.
                For ii = 1 To sh_skv.MS1.Rows - 1
                    If lrabzonex1 <> -1 And irabzone = 0 Then
                        If lprsx(ii) < lrabzonex1_ Or lprsx(ii) > lrabzonex2_ Then GoTo 4445
                        If lprsy(ii) < lrabzoney1_ Or lprsy(ii) > lrabzoney2_ Then GoTo 4445
                    End If
                    sh_skv.MS1.Row = ii
                    If VB.Right(sh_skv.MS1.Text, 1) = "*" Or ri6 = sh_skv.MS1.Text Then GoTo 4445
                    lpl = CInt(Math.Sqrt((Math.Abs(lprsx(ii)) - Math.Abs(_planMouseX)) ^ 2 + (Math.Abs(lprsy(ii)) - Math.Abs(lypl)) ^ 2))
                    _thirdDistance = CInt(Math.Sqrt((Math.Abs(_point1X) - Math.Abs(lprsx(ii))) ^ 2 + (Math.Abs(_point1Y) - Math.Abs(lprsy(ii))) ^ 2))
                    ' With TwoWellSectionCheck checked, a candidate that is closer to the first well
                    ' than to the cursor is skipped.
                    If _thirdDistance < lpl And TwoWellSectionCheck.Checked = True Then GoTo 4445
                    If ire6 = "" Then _distance2 = lpl : _point2X = lprsx(ii) : _point2Y = lprsy(ii) : ire6 = sh_skv.MS1.Text : iivar = ii : sh_skv.MS1.Col = 1 : sire6 = sh_skv.MS1.Text : sh_skv.MS1.Col = 0 : _secondWellIndex = ii : GoTo 4445
                    If lpl < _distance2 Then _distance2 = lpl : _point2X = lprsx(ii) : _point2Y = lprsy(ii) : ire6 = sh_skv.MS1.Text : iivar = ii : sh_skv.MS1.Col = 1 : sire6 = sh_skv.MS1.Text : sh_skv.MS1.Col = 0 : _secondWellIndex = ii
4445:           Next ii
                _thirdDistance = CInt(Math.Sqrt((Math.Abs(_point1X) - Math.Abs(_point2X)) ^ 2 + (Math.Abs(_point1Y) - Math.Abs(_point2Y)) ^ 2))
                If ire6 = "" Then _distance2 = _distance1 : _thirdDistance = _distance1
                ' With TwoWellSectionCheck unchecked, only the nearest well is kept. Otherwise the pair
                ' is dropped when the two wells are closer to each other than the second well is
                ' to the cursor. _secondWellIndex keeps its value even when ire6 is cleared.
                If _thirdDistance < _distance2 Or TwoWellSectionCheck.CheckState = CheckState.Unchecked Then ire6 = ""
                ' The pile marker runs only when both CapsOnSectionCheck and ToolStripButton28 are
                ' checked.
                If CapsOnSectionCheck.CheckState = CheckState.Unchecked Or ToolStripButton28.Checked = False Then GoTo 5673

4534:           Dim bitMap As System.Drawing.Bitmap
                Dim gr As System.Drawing.Graphics

                bitMap = New System.Drawing.Bitmap(DrawingPanel.Image)
                gr = Graphics.FromImage(bitMap)
                sh_f.MS1.Col = 1
                ii2 = sh_f.MS1.Row
                ' ilbbr stays 0 unless a pile is hit in default-cursor mode at 191.
                ilbbr = 0
                For ii = 1 To sh_f.MS1.Rows - 1
                    If lrabzonex1 <> -1 And irabzone = 0 Then
                        If _pileXs(ii) < lrabzonex1_ Or _pileXs(ii) > lrabzonex2_ Then GoTo 562
                        If lprfy(ii) < lrabzoney1_ Or lprfy(ii) > lrabzoney2_ Then GoTo 562
                    End If
                    sh_f.MS1.Row = ii
                    If sh_f.MS1.Text = "*" Or Val(sh_f.MS1.Text) = 0 Then GoTo 562
                    ' Same box hit test as at 63, applied only to piles inside the work zone.
                    If _pileXs(ii) - Val(sros(IshFTable(ii), 3)) * 1000 / 2 * _scale < X And _pileXs(ii) + Val(sros(IshFTable(ii), 3)) / 2 * 1000 * _scale > X _
                       And lprfy(ii) - Val(sros(IshFTable(ii), 4)) / 2 * 1000 * _scale < Y And lprfy(ii) + Val(sros(IshFTable(ii), 4)) / 2 * 1000 * _scale > Y And Val(sros(IshFTable(ii), 3)) > 0 Then
                        DrawingPanel.ForeColor = Color.Red
                        _drawPen.Width = 2
                        If DrawingPanel.Cursor Is Cursors.Default And iuvel = 1 Then
                            ' In default-cursor mode, corner brackets are drawn 5 pixels outside
                            ' the pile box, two short lines at each of the four corners.
                            gr.DrawLine(_drawPen, CInt(_pileXs(ii) - Val(sros(IshFTable(ii), 3)) * 1000 / 2 * _scale - 5), CInt(lprfy(ii) - Val(sros(IshFTable(ii), 4)) / 2 * 1000 * _scale + 10), CInt(_pileXs(ii) - Val(sros(IshFTable(ii), 3)) * 1000 / 2 * _scale - 5), CInt(lprfy(ii) - Val(sros(IshFTable(ii), 4)) / 2 * 1000 * _scale - 5))
                            gr.DrawLine(_drawPen, CInt(_pileXs(ii) - Val(sros(IshFTable(ii), 3)) * 1000 / 2 * _scale - 6), CInt(lprfy(ii) - Val(sros(IshFTable(ii), 4)) / 2 * 1000 * _scale - 5), CInt(_pileXs(ii) - Val(sros(IshFTable(ii), 3)) * 1000 / 2 * _scale + 10), CInt(lprfy(ii) - Val(sros(IshFTable(ii), 4)) / 2 * 1000 * _scale - 5))
                            gr.DrawLine(_drawPen, CInt(_pileXs(ii) + Val(sros(IshFTable(ii), 3)) * 1000 / 2 * _scale + 5), CInt(lprfy(ii) - Val(sros(IshFTable(ii), 4)) / 2 * 1000 * _scale + 10), CInt(_pileXs(ii) + Val(sros(IshFTable(ii), 3)) * 1000 / 2 * _scale + 5), CInt(lprfy(ii) - Val(sros(IshFTable(ii), 4)) / 2 * 1000 * _scale - 5))
                            gr.DrawLine(_drawPen, CInt(_pileXs(ii) + Val(sros(IshFTable(ii), 3)) * 1000 / 2 * _scale + 5), CInt(lprfy(ii) - Val(sros(IshFTable(ii), 4)) / 2 * 1000 * _scale - 5), CInt(_pileXs(ii) + Val(sros(IshFTable(ii), 3)) * 1000 / 2 * _scale - 10), CInt(lprfy(ii) - Val(sros(IshFTable(ii), 4)) / 2 * 1000 * _scale - 5))
                            ' The hit pile's sros index and its grid row are recorded for use
                            ' after the handler returns.
                            ilbbr = IshFTable(ii) : ilbbr1 = ii
                            gr.DrawLine(_drawPen, CInt(_pileXs(ii) - Val(sros(IshFTable(ii), 3)) * 1000 / 2 * _scale - 5), CInt(lprfy(ii) + Val(sros(IshFTable(ii), 4)) / 2 * 1000 * _scale - 10), CInt(_pileXs(ii) - Val(sros(IshFTable(ii), 3)) * 1000 / 2 * _scale - 5), CInt(lprfy(ii) + Val(sros(IshFTable(ii), 4)) / 2 * 1000 * _scale + 5))
                            gr.DrawLine(_drawPen, CInt(_pileXs(ii) - Val(sros(IshFTable(ii), 3)) * 1000 / 2 * _scale - 6), CInt(lprfy(ii) + Val(sros(IshFTable(ii), 4)) / 2 * 1000 * _scale + 5), CInt(_pileXs(ii) - Val(sros(IshFTable(ii), 3)) * 1000 / 2 * _scale + 10), CInt(lprfy(ii) + Val(sros(IshFTable(ii), 4)) / 2 * 1000 * _scale + 5))
                            gr.DrawLine(_drawPen, CInt(_pileXs(ii) + Val(sros(IshFTable(ii), 3)) * 1000 / 2 * _scale + 5), CInt(lprfy(ii) + Val(sros(IshFTable(ii), 4)) / 2 * 1000 * _scale - 10), CInt(_pileXs(ii) + Val(sros(IshFTable(ii), 3)) * 1000 / 2 * _scale + 5), CInt(lprfy(ii) + Val(sros(IshFTable(ii), 4)) / 2 * 1000 * _scale + 5))
                            gr.DrawLine(_drawPen, CInt(_pileXs(ii) + Val(sros(IshFTable(ii), 3)) * 1000 / 2 * _scale + 5), CInt(lprfy(ii) + Val(sros(IshFTable(ii), 4)) / 2 * 1000 * _scale + 5), CInt(_pileXs(ii) + Val(sros(IshFTable(ii), 3)) * 1000 / 2 * _scale - 10), CInt(lprfy(ii) + Val(sros(IshFTable(ii), 4)) / 2 * 1000 * _scale + 5))
                        Else
                            ' Otherwise a cross is drawn, 20 pixels across, at the pile centre.
                            gr.DrawLine(_drawPen, _pileXs(ii) - 10, lprfy(ii), _pileXs(ii) + 10, lprfy(ii))
                            gr.DrawLine(_drawPen, _pileXs(ii), lprfy(ii) - 10, _pileXs(ii), lprfy(ii) + 10)
                        End If
                        Exit For
                    Else : sh_f.MS1.Row = ii2
                    End If
562:            Next ii
                ' The image is replaced whether or not a pile was hit.
                DrawingPanel.Image = bitMap
                gr.Dispose()
                gr = Nothing
                bitMap = Nothing
                ' Hover mode ends here, so only the marker is shown.
                If DrawingPanel.Cursor Is Cursors.Default And iuvel = 1 And ToolStripButton28.Checked = False And ToolStripButton27.Checked = False _
                   And Not (Shift = 10) Then GoTo 45341
5673:           If Not (Shift = 10) Then
                    Dim bitMap1 As System.Drawing.Bitmap
                    Dim gr1 As System.Drawing.Graphics
                    bitMap1 = New System.Drawing.Bitmap(DrawingPanel.Image)
                    gr1 = Graphics.FromImage(bitMap1)
                    DrawingPanel.ForeColor = Color.Red
                    _drawPen.Width = 2
                    If ire6 <> "" Then
                        gr1.DrawLine(_drawPen, _point1X, _point1Y, _point2X, _point2Y)
                        ' The foot of the perpendicular from the cursor to the well-to-well line
                        ' uses t = (d1² − d2² + d3²)/(2·d3²) along P1→P2. For P1 (0,0), P2 (100,0)
                        ' and cursor (30,40): d1 = 50, d2 rounds to 81, d3 = 100, so t =
                        ' 5939/20000 ≈ 0.297 and the foot is near (30,0).
                        If ToolStripButton27.Checked = True Then gr1.DrawLine(_drawPen, CInt(_point1X + (_distance1 ^ 2 - _distance2 ^ 2 + _thirdDistance ^ 2) / 2 / _thirdDistance ^ 2 * (_point2X - _point1X)), CInt(_point1Y + (_distance1 ^ 2 - _distance2 ^ 2 + _thirdDistance ^ 2) / 2 / _thirdDistance ^ 2 * (_point2Y - _point1Y)), X, Y)
                    Else
                        ' With a single well, the line runs from that well to the cursor.
                        gr1.DrawLine(_drawPen, CSng(_point1X), CSng(_point1Y), X, Y)
                    End If
                    ' The image replaced is the copy with the pile marker, or the shared LargeBitmap,
                    ' which stays.
                    Dim shownImage As System.Drawing.Image = DrawingPanel.Image
                    DrawingPanel.Image = bitMap1
                    If shownImage IsNot LargeBitmap Then shownImage.Dispose()
                    gr1.Dispose()
                    gr1 = Nothing
                    bitMap1 = Nothing
                End If
                sh_skv.MS1.Row = iiskv
                ' spre1/spre2 keep the picked well names, and _savedDistance1, _savedMouseX and
                ' _savedMouseY keep this move's result after the handler returns.
                spre1 = ri6
                spre2 = ire6
                _savedDistance1 = _distance1
                _savedMouseX = X
                _savedMouseY = Y

                ' The pair is reordered so that spre1 names the well with the smaller X. Names,
                ' indices, column-1 texts and distances are swapped, but _point1/_point2 are not.
                ' The test on spre2 skips the swap when only one well was kept.
                If _point2X < _point1X And spre2 <> "" Then spre1 = ire6 : spre2 = ri6 : i = iivar : iivar = isbl : isbl = i : stmp6 = sire6 : sire6 = sisbl : sisbl = stmp6 : lpl = _distance2 : _distance2 = _distance1 : _distance1 = lpl : _savedDistance1 = _distance1 : b_mouse = False : Exit Sub
                ' When both X values are equal, the well with the larger Y is placed first.
                If _point1X = _point2X Then If _point1Y < _point2Y And spre2 <> "" Then spre1 = ire6 : spre2 = ri6 : i = iivar : iivar = isbl : isbl = i : stmp6 = sire6 : sire6 = sisbl : sisbl = stmp6 : lpl = _distance2 : _distance2 = _distance1 : _distance1 = lpl : _savedDistance1 = _distance1 : b_mouse = False : Exit Sub

            End If
        End If
45341:  b_mouse = False

        Exit Sub
455:    b_mouse = False

    End Sub
    Private Sub P1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DrawingPanel.MouseUp
        'Managed Processing of: DrawingPanel.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        ' Control.ModifierKeys divided by &H10000 gives 1 for Shift, 2 for Control and 4 for Alt,
        ' summed when several are held.
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X
        Dim Y As Single = eventArgs.Y
        ' A release after a recorded press, with iuvel above 1, applies the drag offset and
        ' redraws. Any other release only clears the stored press point to -1.
        If lcormausx <> -1 And iuvel > 1 And iive = 0 Then

            luvelx = CInt(X - lcormausx)
            ' The double negation equals Y - lcormausy. Pressing at (100,50) and releasing at
            ' (130,40) gives luvelx 30 and luvely -10.
            luvely = CInt(-(-Y + lcormausy))
            ' iuvcheck = 1 is set before ris(), so the redraw sees the new offset.
            iuvcheck = 1 : ris()
            DrawingPanel.Cursor = Cursors.Default

        ElseIf lcormausx <> -1 And iuvel > 1 And iive <> 0 Then

            luvelx = CInt(X - lcormausx)
            luvely = CInt(-(-Y + lcormausy))
            iuvcheck = 1 : ris()
            ' The icon is read from the sdir_ folder on first use and cached in _viewCursor.
            If _viewCursor Is Nothing Then _viewCursor = New System.Windows.Forms.Cursor(sdir_ & "view3.ico")
            DrawingPanel.Cursor = _viewCursor

        Else : lcormausx = -1 : lcormausy = -1
        End If

    End Sub

    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        ' Disabling the timer first makes each enabling produce exactly one ris() call.
        Timer1.Enabled = False
        ris()

    End Sub
End Class
