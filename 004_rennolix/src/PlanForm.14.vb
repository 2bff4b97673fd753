Imports OpenTK
Imports OpenTK.Graphics.OpenGL
Imports ThreeDlib.Figures

Partial Friend Class PlanForm
    Inherits System.Windows.Forms.Form

    ' Plan coordinates in mm: caps by sh_f row, boreholes by sh_skv row (with their row in the
    ' borehole list of BoreholeForm), and the view (centre in mm, origin in pixels).
    Dim _capX(), _capY() As Double
    Dim _skvX(), _skvY(), _skvTop(), _skvGwl() As Double
    Dim _skvRow() As Short
    Dim _skvName() As String
    Dim _viewCx, _viewCy As Double
    Dim _orgX, _orgY As Integer
    Dim _zoneX1, _zoneY1, _zoneX2, _zoneY2 As Double
    Dim _planCache As Bitmap
    Dim _planShown As Boolean

    Private Sub PlanForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' No working area and no drag start yet.
        lrabzonex1 = -1
        lcormausx = -1
        lcormausy = -1
        _drawPen = New Pen(Color.Black)
        _pen2 = New Pen(Color.Black)
        drawFont1 = New Font("Arial", 8, FontStyle.Regular)
        drawFont2 = New Font("Arial", 7, FontStyle.Regular)
        If liplans = 0 Then liplans = 1000
        ' Corners 10..13 (x) and 14..17 (y) of the body read by Button2_Click.
        ReDim nkot3(1, 17)
        b_3dplan = True
        IsLoaded = True
    End Sub

    Private Sub PlanForm_Shown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Shown
        iuvel = 1
        iplan = 0
        ris()
        ' For the report (WrIndex 25) Timer2 saves the picture of the plan and clears WrIndex.
        If WrIndex = 25 Then Timer2.Enabled = True
    End Sub

    ''' <summary>
    ''' The window is kept while the program runs: closing hides it and hands back to Form1. A
    ''' Close from Form1 (b_exit) or at the end of the program really closes it.
    ''' </summary>
    Private Sub PlanForm_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.Enabled = True
        If b_exit = True Or Form1.Text18.Text = "end" Or Form1.Text18.Text = "exit" Then Exit Sub
        eventArgs.Cancel = True
        Me.Visible = False
        Form1.Activate()
    End Sub

    ''' <summary>
    ''' The plan and its sections need checked borehole data (BoreholeForm's check flags) and the
    ''' tables of the plan; any problem is reported and i_err is set.
    ''' </summary>
    Private Sub checking()
        If BoreholeForm.Text2.Text = "0" Or BoreholeForm.Text4.Text = "0" Then
            MsgBox("Неверные исходные данные по скважинам ! Выполните проверку исходных данных по скважинам.", MsgBoxStyle.Exclamation, "Скважины")
            i_err = 1
            Exit Sub
        End If
        If sh_skv.MS1.Rows <= 1 Then
            MsgBox("На схеме не заданы скважины.", MsgBoxStyle.Exclamation, "Схема")
            i_err = 2
            Exit Sub
        End If
        If sh_f.MS1.Rows <= 1 Then
            MsgBox("На схеме не заданы ростверки.", MsgBoxStyle.Exclamation, "Схема")
            i_err = 3
        End If
    End Sub

    ''' <summary>
    ''' Splits sros(ipris, 32) at "/" into the cap height (shr), the depth (szr) and the pile
    ''' length (sdl), in m; the pedestal offsets isogsx and isogsy (mm) are the parts after "/"
    ''' in columns 42 and 43.
    ''' </summary>
    Private Sub priss()
        Dim s As String
        Dim i1, is1 As Short
        Dim s42, s43 As String
        shr = "" : szr = "" : sdl = "" : s42 = "" : s43 = ""
        is1 = 1
        For i1 = 1 To Len(sros(ipris, 32))
            s = Mid(sros(ipris, 32), i1, 1)
            If s = "/" Then
                is1 = is1 + 1
            Else
                If is1 = 1 Then shr = shr & s
                If is1 = 2 Then szr = szr & s
                If is1 = 3 Then sdl = sdl & s
            End If
        Next i1
        i1 = InStr(1, sros(ipris, 42), "/")
        If i1 > 0 Then s42 = Mid(sros(ipris, 42), i1 + 1)
        i1 = InStr(1, sros(ipris, 43), "/")
        If i1 > 0 Then s43 = Mid(sros(ipris, 43), i1 + 1)
        isogsx = Val(s42) * 1000
        isogsy = Val(s43) * 1000
    End Sub

    ''' <summary>
    ''' Soil column at the point _distance1 (pixels) from borehole spre1 towards spre2, which are
    ''' _thirdDistance apart: SlskviString is its top level, SlskviString1 the groundwater level
    ''' and LskviValues the layers in the layout of LskvTable. With no spre2 the column of spre1
    ''' is taken.
    ''' </summary>
    Private Sub issk()
        Dim ka, kb, j As Short
        Dim t As Double
        ka = 0 : kb = 0
        If _skvName Is Nothing Then PlanCoords()
        For j = 1 To UBound(_skvName)
            If _skvName(j) = spre1 And ka = 0 Then ka = j
            If _skvName(j) = spre2 And spre2 <> "" And kb = 0 Then kb = j
        Next j
        If ka = 0 Then Exit Sub
        t = 0
        If kb <> 0 And _thirdDistance <> 0 Then t = _distance1 / _thirdDistance
        ColumnAt(ka, kb, t)
    End Sub

    ''' <summary>
    ''' Column between sh_skv rows ka and kb at the fraction t from ka. Boreholes of one layer
    ''' sequence are interpolated layer by layer; otherwise the nearer one gives the layers and
    ''' only the top and groundwater levels are interpolated.
    ''' </summary>
    Private Sub ColumnAt(ByVal ka As Short, ByVal kb As Short, ByVal t As Double)
        Dim ra, rb, i, n As Short
        Dim same As Boolean
        Dim top, gwl As Double
        If t < 0 Then t = 0
        If t > 1 Then t = 1
        ra = _skvRow(ka)
        If kb = 0 Then
            rb = ra : t = 0
        Else
            rb = _skvRow(kb)
        End If
        same = (LskvTable(ra, 1) = LskvTable(rb, 1))
        If same Then
            For i = 2 To 1 + LskvTable(ra, 1)
                If LskvTable(ra, i) <> LskvTable(rb, i) Then same = False
            Next i
        End If
        For i = 1 To 61
            LskviValues(i) = 0
        Next i
        If same Then
            n = LskvTable(ra, 1)
            LskviValues(1) = n
            For i = 1 To n
                LskviValues(1 + i) = LskvTable(ra, 1 + i)
                LskviValues(31 + i) = CInt((1 - t) * LskvTable(ra, 31 + i) + t * LskvTable(rb, 31 + i))
            Next i
        Else
            If t >= 0.5 Then ra = rb
            For i = 1 To 61
                LskviValues(i) = LskvTable(ra, i)
            Next i
        End If
        If kb = 0 Then
            top = _skvTop(ka) : gwl = _skvGwl(ka)
        Else
            top = (1 - t) * _skvTop(ka) + t * _skvTop(kb)
            gwl = (1 - t) * _skvGwl(ka) + t * _skvGwl(kb)
        End If
        SlskviString = Replace(Format(top, "0.0##"), ",", ".")
        SlskviString1 = Replace(Format(gwl, "0.0##"), ",", ".")
    End Sub

    ''' <summary>
    ''' Column at a plan point (mm): between the two nearest boreholes, by the projection of the
    ''' point on the line through them.
    ''' </summary>
    Private Sub ColumnAtPoint(ByVal x As Double, ByVal y As Double)
        Dim j, ka, kb As Short
        Dim d, da, db, t, dx, dy, l2 As Double
        ka = 0 : kb = 0 : da = 0 : db = 0
        For j = 1 To UBound(_skvName)
            If _skvRow(j) <= 0 Then Continue For
            d = (x - _skvX(j)) ^ 2 + (y - _skvY(j)) ^ 2
            If ka = 0 Or d < da Then
                kb = ka : db = da
                ka = j : da = d
            ElseIf kb = 0 Or d < db Then
                kb = j : db = d
            End If
        Next j
        If ka = 0 Then LskviValues(1) = 0 : Exit Sub
        t = 0
        If kb <> 0 Then
            dx = _skvX(kb) - _skvX(ka) : dy = _skvY(kb) - _skvY(ka)
            l2 = dx * dx + dy * dy
            If l2 > 0 Then t = ((x - _skvX(ka)) * dx + (y - _skvY(ka)) * dy) / l2
        End If
        ColumnAt(ka, kb, t)
    End Sub

    ''' <summary>
    ''' Row of the soil set at the level z (m) in the column last computed; 0 above the top, -1
    ''' below the bottom.
    ''' </summary>
    Private Function SoilAtLevel(ByVal z As Double) As Short
        Dim i As Short
        Dim zt As Double = Val(SlskviString)
        If z > zt Then Return 0
        For i = 1 To LskviValues(1)
            If z > zt - LskviValues(31 + i) / 1000 Then Return LskviValues(1 + i)
            zt = zt - LskviValues(31 + i) / 1000
        Next i
        Return -1
    End Function

    Private Function SoilColor(ByVal r As Short) As Color
        Dim ir, ic As Short
        ir = BoreholeForm.SoilGrid.Row : ic = BoreholeForm.SoilGrid.Col
        BoreholeForm.SoilGrid.Row = r : BoreholeForm.SoilGrid.Col = 13
        SoilColor = BoreholeForm.SoilGrid.CellBackColor
        BoreholeForm.SoilGrid.Row = ir : BoreholeForm.SoilGrid.Col = ic
    End Function

    Private Function SoilName(ByVal r As Short) As String
        Dim ir, ic As Short
        ir = BoreholeForm.SoilGrid.Row : ic = BoreholeForm.SoilGrid.Col
        BoreholeForm.SoilGrid.Row = r : BoreholeForm.SoilGrid.Col = 1
        SoilName = BoreholeForm.SoilGrid.Text
        BoreholeForm.SoilGrid.Row = ir : BoreholeForm.SoilGrid.Col = ic
    End Function

    ''' <summary>
    ''' Plan coordinates (mm) of the caps and boreholes from their base points, the way plan_skv
    ''' finds them; IshFTable links each sh_f row to its row in Form1 by the mark.
    ''' </summary>
    Private Sub PlanCoords()
        Dim i, j, n, ir, ic, ir1, ic1, irb, icb As Short
        Dim lfxx, lfyy As Integer
        Dim s As String
        irb = sh_bt.MS1.Row : icb = sh_bt.MS1.Col
        ir = sh_f.MS1.Row : ic = sh_f.MS1.Col
        n = sh_f.MS1.Rows - 1
        If n < 0 Then n = 0
        ReDim _capX(n) : ReDim _capY(n)
        For i = 1 To n
            sh_f.MS1.Row = i
            sh_f.MS1.Col = 0 : s = sh_f.MS1.Text
            IshFTable(i) = 0
            For j = 1 To Form1.PileGrid.Rows - 1
                If sros(j, 1) = s And s <> "" Then IshFTable(i) = j : Exit For
            Next j
            sh_f.MS1.Col = 1
            If Val(sh_f.MS1.Text) = 0 Or Val(sh_f.MS1.Text) > sh_bt.MS1.Rows - 1 Then Continue For
            sh_bt.MS1.Row = Val(sh_f.MS1.Text)
            sh_bt.MS1.Col = 1 : CenterX = Val(sh_bt.MS1.Text)
            sh_bt.MS1.Col = 2 : CenterY = Val(sh_bt.MS1.Text)
            sh_bt.MS1.Col = 4
            If Val(sh_bt.MS1.Text) <> 0 Then
                AngleNaL = Val(sh_bt.MS1.Text)
                sh_f.MS1.Col = 2 : lfxx = Val(sh_f.MS1.Text)
                sh_f.MS1.Col = 3 : lfyy = Val(sh_f.MS1.Text)
                iparr(0).X = lfxx + CenterX
                iparr(0).Y = lfyy + CenterY
                BugpCount = 4
                BugpFlag = True : BugpyFlag = True
                Call ugol_povorot()
                BugpyFlag = False
                _capX(i) = iparr(0).X : _capY(i) = iparr(0).Y
            Else
                sh_f.MS1.Col = 2 : _capX(i) = CenterX + Val(sh_f.MS1.Text)
                sh_f.MS1.Col = 3 : _capY(i) = CenterY + Val(sh_f.MS1.Text)
            End If
        Next i
        If ir > 0 And ir <= n Then sh_f.MS1.Row = ir
        sh_f.MS1.Col = ic

        ir = sh_skv.MS1.Row : ic = sh_skv.MS1.Col
        ir1 = BoreholeForm.BoreholeGrid.Row : ic1 = BoreholeForm.BoreholeGrid.Col
        n = sh_skv.MS1.Rows - 1
        If n < 0 Then n = 0
        ReDim _skvX(n) : ReDim _skvY(n) : ReDim _skvTop(n) : ReDim _skvGwl(n) : ReDim _skvRow(n) : ReDim _skvName(n)
        For i = 1 To n
            sh_skv.MS1.Row = i
            sh_skv.MS1.Col = 0 : _skvName(i) = sh_skv.MS1.Text
            sh_skv.MS1.Col = 1
            If Val(sh_skv.MS1.Text) > 0 And Val(sh_skv.MS1.Text) <= sh_bt.MS1.Rows - 1 Then
                sh_bt.MS1.Row = Val(sh_skv.MS1.Text)
                sh_bt.MS1.Col = 1 : _skvX(i) = Val(sh_bt.MS1.Text)
                sh_bt.MS1.Col = 2 : _skvY(i) = Val(sh_bt.MS1.Text)
            End If
            sh_skv.MS1.Col = 2 : _skvX(i) = _skvX(i) + Val(sh_skv.MS1.Text)
            sh_skv.MS1.Col = 3 : _skvY(i) = _skvY(i) + Val(sh_skv.MS1.Text)
            ' The layers are kept by the row of the borehole in BoreholeForm's list.
            _skvRow(i) = 0
            BoreholeForm.BoreholeGrid.Col = 0
            For j = 1 To BoreholeForm.BoreholeGrid.Rows - 2
                BoreholeForm.BoreholeGrid.Row = j
                If BoreholeForm.BoreholeGrid.Text = _skvName(i) Then _skvRow(i) = j : Exit For
            Next j
            If _skvRow(i) > 0 Then
                BoreholeForm.BoreholeGrid.Row = _skvRow(i)
                BoreholeForm.BoreholeGrid.Col = 1 : _skvTop(i) = Val(BoreholeForm.BoreholeGrid.Text)
                BoreholeForm.BoreholeGrid.Col = 2 : _skvGwl(i) = Val(BoreholeForm.BoreholeGrid.Text)
            End If
        Next i
        If ir > 0 And ir <= n Then sh_skv.MS1.Row = ir
        sh_skv.MS1.Col = ic
        If ir1 >= 0 And ir1 < BoreholeForm.BoreholeGrid.Rows Then BoreholeForm.BoreholeGrid.Row = ir1
        BoreholeForm.BoreholeGrid.Col = ic1
        If sh_bt.MS1.Rows > 1 And irb > 0 And irb < sh_bt.MS1.Rows Then sh_bt.MS1.Row = irb
        sh_bt.MS1.Col = icb
    End Sub

    Private Function PxX(ByVal x As Double) As Integer
        Return CInt(_orgX + (x - _viewCx) * _scale)
    End Function

    Private Function PxY(ByVal y As Double) As Integer
        Return CInt(_orgY - (y - _viewCy) * _scale)
    End Function

    ''' <summary>
    ''' Draws the plan into DrawingPanel: base points, caps with their pedestals and marks,
    ''' boreholes, the working area, and with iplan 2/3 (20/30 at the pile tips) the soil met at
    ''' the level fplans on a grid of liplans mm. iplan -1 only puts back the last drawing. While
    ''' the 3D view is built (_plan3DActive) the soil mass is written to file_z instead.
    ''' </summary>
    Private Sub ris()
        Dim i, j, k, n As Short
        Dim xmin, xmax, ymin, ymax, x, y, w, h, sx, sy, z As Double
        Dim r As Short
        Dim oldScale As Double = _scale
        Dim g As System.Drawing.Graphics = Graf10
        Dim W0, H0 As Integer

        If irisvhod = 1 Then Exit Sub
        If iplan = -1 And _planCache IsNot Nothing And iuvcheck = 0 And irabzone <> 3 And Not _plan3DActive And Not _isCot Then
            g.Clear(Color.White)
            g.DrawImage(_planCache, 0, 0)
            Dim shownImage As System.Drawing.Image = DrawingPanel.Image
            DrawingPanel.Image = LargeBitmap
            If shownImage IsNot Nothing AndAlso shownImage IsNot LargeBitmap Then shownImage.Dispose()
            DrawingPanel.Refresh()
            Exit Sub
        End If
        irisvhod = 1
        On Error GoTo 99

        PlanCoords()

        ' Extents of what is on the plan.
        n = 0
        For i = 1 To UBound(_capX)
            If IshFTable(i) = 0 Then Continue For
            sh_f.MS1.Row = i : sh_f.MS1.Col = 1
            If Val(sh_f.MS1.Text) = 0 Then Continue For
            w = Val(sros(IshFTable(i), 3)) * 500 : h = Val(sros(IshFTable(i), 4)) * 500
            If n = 0 Then xmin = _capX(i) - w : xmax = _capX(i) + w : ymin = _capY(i) - h : ymax = _capY(i) + h
            If _capX(i) - w < xmin Then xmin = _capX(i) - w
            If _capX(i) + w > xmax Then xmax = _capX(i) + w
            If _capY(i) - h < ymin Then ymin = _capY(i) - h
            If _capY(i) + h > ymax Then ymax = _capY(i) + h
            n = n + 1
        Next i
        For i = 1 To UBound(_skvX)
            If n = 0 Then xmin = _skvX(i) : xmax = _skvX(i) : ymin = _skvY(i) : ymax = _skvY(i)
            If _skvX(i) < xmin Then xmin = _skvX(i)
            If _skvX(i) > xmax Then xmax = _skvX(i)
            If _skvY(i) < ymin Then ymin = _skvY(i)
            If _skvY(i) > ymax Then ymax = _skvY(i)
            n = n + 1
        Next i
        If n = 0 Then xmin = -5000 : xmax = 5000 : ymin = -5000 : ymax = 5000
        If xmax - xmin < 2000 Then xmin = (xmin + xmax) / 2 - 1000 : xmax = xmin + 2000
        If ymax - ymin < 2000 Then ymin = (ymin + ymax) / 2 - 1000 : ymax = ymin + 2000

        ' A working area picked with the mouse (pixels of the last drawing) is kept in mm.
        If irabzone = 3 Then
            If oldScale <> 0 Then
                _zoneX1 = _viewCx + (Math.Min(lrabzonex1, lrabzonex2) - _orgX) / oldScale
                _zoneX2 = _viewCx + (Math.Max(lrabzonex1, lrabzonex2) - _orgX) / oldScale
                _zoneY1 = _viewCy - (Math.Max(lrabzoney1, lrabzoney2) - _orgY) / oldScale
                _zoneY2 = _viewCy - (Math.Min(lrabzoney1, lrabzoney2) - _orgY) / oldScale
            End If
            irabzone = 0
            DrawingPanel.Cursor = Cursors.Default
        End If
        If lrabzonex1 <> -1 And irabzone1 = 1 Then
            xmin = _zoneX1 : xmax = _zoneX2 : ymin = _zoneY1 : ymax = _zoneY2
        End If

        W0 = DrawingPanel.ClientRectangle.Width
        H0 = DrawingPanel.ClientRectangle.Height
        If W0 > LargeBitmap.Width Then W0 = LargeBitmap.Width
        If H0 > LargeBitmap.Height Then H0 = LargeBitmap.Height
        _orgX = W0 / 2 : _orgY = H0 / 2
        _scale = Math.Min((W0 - 80) / (xmax - xmin), (H0 - 80) / (ymax - ymin))
        If _scale <= 0 Then _scale = 0.01

        ' Zoom (iuvel) about the clicked point, or a drag of the view.
        If iuvel = 1 Then
            _viewCx = (xmin + xmax) / 2 : _viewCy = (ymin + ymax) / 2
        ElseIf iuvcheck = 1 And oldScale <> 0 Then
            If lcormausx <> -1 Then
                _viewCx = _viewCx - luvelx / oldScale
                _viewCy = _viewCy + luvely / oldScale
                lcormausx = -1 : lcormausy = -1
            Else
                _viewCx = _viewCx + (luvelx - _orgX) / oldScale
                _viewCy = _viewCy - (luvely - _orgY) / oldScale
            End If
        End If
        _scale = _scale * iuvel
        iuvcheck = 0

        ' Pixel positions that the mouse handlers use.
        ReDim _pileXs(UBound(_capX)) : ReDim lprfy(UBound(_capX))
        For i = 1 To UBound(_capX)
            _pileXs(i) = PxX(_capX(i)) : lprfy(i) = PxY(_capY(i))
        Next i
        ReDim lprsx(UBound(_skvX)) : ReDim lprsy(UBound(_skvX))
        For i = 1 To UBound(_skvX)
            lprsx(i) = PxX(_skvX(i)) : lprsy(i) = PxY(_skvY(i))
        Next i
        If sh_bt.MS1.Rows > 1 Then
            sh_bt.MS1.Row = 1
            sh_bt.MS1.Col = 1 : _baseX = PxX(Val(sh_bt.MS1.Text))
            sh_bt.MS1.Col = 2 : lprby = PxY(Val(sh_bt.MS1.Text))
        End If
        If lrabzonex1 <> -1 Then
            lrabzonex1_ = PxX(_zoneX1) : lrabzonex2_ = PxX(_zoneX2)
            lrabzoney1_ = PxY(_zoneY2) : lrabzoney2_ = PxY(_zoneY1)
        End If

        If _plan3DActive Then
            ris3d(xmin, xmax, ymin, ymax)
            irisvhod = 0
            Exit Sub
        End If

        g.Clear(Color.White)
        _drawPen.DashStyle = Drawing2D.DashStyle.Solid
        _drawPen.Width = 1
        _drawPen.Color = Color.Black

        ' Horizontal section: the soil met at the level on a grid of liplans mm.
        If iplan = 2 Or iplan = 3 Or iplan = 20 Or iplan = 30 Then
            If liplans <= 0 Then liplans = 1000
            Dim legend As New List(Of Short)
            Dim cs As Integer = Math.Max(1, CInt(liplans * _scale))
            x = xmin
            Do While x < xmax
                y = ymin
                Do While y < ymax
                    z = fplans
                    If iplan = 20 Or iplan = 30 Then
                        ' At the pile tips: the level of the nearest cap's pile tip.
                        z = NearestTip(x + liplans / 2, y + liplans / 2)
                    End If
                    If iplan = 3 Or iplan = 30 Then
                        NearestColumn(x + liplans / 2, y + liplans / 2)
                    Else
                        ColumnAtPoint(x + liplans / 2, y + liplans / 2)
                    End If
                    r = SoilAtLevel(z)
                    If r > 0 Then
                        g.FillRectangle(New SolidBrush(SoilColor(r)), PxX(x), PxY(y + liplans), cs, cs)
                        If Not legend.Contains(r) Then legend.Add(r)
                    ElseIf r < 0 Then
                        g.FillRectangle(Brushes.LightGray, PxX(x), PxY(y + liplans), cs, cs)
                    End If
                    y = y + liplans
                Loop
                x = x + liplans
            Loop
            For i = 0 To legend.Count - 1
                g.FillRectangle(New SolidBrush(SoilColor(legend(i))), 10, H0 - 20 - 16 * (legend.Count - i), 12, 12)
                g.DrawRectangle(_drawPen, 10, H0 - 20 - 16 * (legend.Count - i), 12, 12)
                g.DrawString(SoilName(legend(i)), drawFont1, Brushes.Black, 26, H0 - 20 - 16 * (legend.Count - i))
            Next i
            If iplan = 2 Or iplan = 3 Then
                g.DrawString("Грунты на отметке " & Format(fplans - Val(BoreholeForm.Text1.Text), "0.0##") & " (" & Format(fplans, "0.0##") & ")", drawFont1, Brushes.Black, 10, 4)
            Else
                g.DrawString("Грунты на отметках низа свай", drawFont1, Brushes.Black, 10, 4)
            End If
        End If

        ' Base points.
        For i = 1 To sh_bt.MS1.Rows - 1
            sh_bt.MS1.Row = i
            sh_bt.MS1.Col = 1 : x = Val(sh_bt.MS1.Text)
            sh_bt.MS1.Col = 2 : y = Val(sh_bt.MS1.Text)
            _drawPen.Color = Color.Blue
            g.DrawLine(_drawPen, PxX(x) - 6, PxY(y), PxX(x) + 6, PxY(y))
            g.DrawLine(_drawPen, PxX(x), PxY(y) - 6, PxX(x), PxY(y) + 6)
            sh_bt.MS1.Col = 0
            g.DrawString(sh_bt.MS1.Text, drawFont2, Brushes.Blue, PxX(x) + 4, PxY(y) + 2)
        Next i

        ' Caps: outline in the cap colour, the pedestal and the mark.
        For i = 1 To UBound(_capX)
            k = IshFTable(i)
            If k = 0 Then Continue For
            sh_f.MS1.Row = i : sh_f.MS1.Col = 1
            If sh_f.MS1.Text = "*" Or Val(sh_f.MS1.Text) = 0 Then Continue For
            If lrabzonex1 <> -1 And irabzone1 = 1 Then
                If _capX(i) < _zoneX1 Or _capX(i) > _zoneX2 Or _capY(i) < _zoneY1 Or _capY(i) > _zoneY2 Then Continue For
            End If
            w = Val(sros(k, 3)) * 1000 * _scale : h = Val(sros(k, 4)) * 1000 * _scale
            Dim cFill As Color = Color.LightGray
            If likisp(k, 1) <> 0 Then cFill = ColorTranslator.FromOle(likisp(k, 1))
            g.FillRectangle(New SolidBrush(Color.FromArgb(120, cFill)), CInt(_pileXs(i) - w / 2), CInt(lprfy(i) - h / 2), CInt(w), CInt(h))
            _drawPen.Color = Color.Black : _drawPen.Width = 2
            g.DrawRectangle(_drawPen, CInt(_pileXs(i) - w / 2), CInt(lprfy(i) - h / 2), CInt(w), CInt(h))
            _drawPen.Width = 1
            If Val(sros(k, 42)) > 0 And Val(sros(k, 43)) > 0 Then
                ipris = k : priss()
                sx = Val(sros(k, 42)) * 1000 * _scale : sy = Val(sros(k, 43)) * 1000 * _scale
                g.DrawRectangle(_drawPen, CInt(_pileXs(i) + isogsx * _scale - sx / 2), CInt(lprfy(i) - isogsy * _scale - sy / 2), CInt(sx), CInt(sy))
            End If
            g.DrawString(sros(k, 1), drawFont1, Brushes.Black, CInt(_pileXs(i) - w / 2), CInt(lprfy(i) + h / 2) + 2)
        Next i

        ' Extra objects of sh_obj shown on the plan ("да"): centre from the base point, size X and
        ' Y in mm, filled with the colour of column 7.
        For i = 1 To sh_obj.PositionGrid.Rows - 1
            sh_obj.PositionGrid.Row = i : sh_obj.PositionGrid.Col = 6
            If sh_obj.PositionGrid.Text <> "да" Then Continue For
            sh_obj.PositionGrid.Col = 1
            If Val(sh_obj.PositionGrid.Text) = 0 Or Val(sh_obj.PositionGrid.Text) > sh_bt.MS1.Rows - 1 Then Continue For
            sh_bt.MS1.Row = Val(sh_obj.PositionGrid.Text)
            sh_bt.MS1.Col = 1 : x = Val(sh_bt.MS1.Text)
            sh_bt.MS1.Col = 2 : y = Val(sh_bt.MS1.Text)
            sh_obj.PositionGrid.Col = 2 : x = x + Val(sh_obj.PositionGrid.Text)
            sh_obj.PositionGrid.Col = 3 : y = y + Val(sh_obj.PositionGrid.Text)
            sh_obj.PositionGrid.Col = 4 : w = Val(sh_obj.PositionGrid.Text) * _scale
            sh_obj.PositionGrid.Col = 5 : h = Val(sh_obj.PositionGrid.Text) * _scale
            sh_obj.PositionGrid.Col = 7
            g.FillRectangle(New SolidBrush(sh_obj.PositionGrid.CellBackColor), CInt(PxX(x) - w / 2), CInt(PxY(y) - h / 2), CInt(w), CInt(h))
            _drawPen.Color = Color.Black
            g.DrawRectangle(_drawPen, CInt(PxX(x) - w / 2), CInt(PxY(y) - h / 2), CInt(w), CInt(h))
            sh_obj.PositionGrid.Col = 0
            g.DrawString(sh_obj.PositionGrid.Text, drawFont2, Brushes.Black, CInt(PxX(x) - w / 2), CInt(PxY(y) + h / 2) + 2)
        Next i

        ' Boreholes; artificial ones (*) in red.
        For i = 1 To UBound(_skvX)
            If lrabzonex1 <> -1 And irabzone1 = 1 Then
                If _skvX(i) < _zoneX1 Or _skvX(i) > _zoneX2 Or _skvY(i) < _zoneY1 Or _skvY(i) > _zoneY2 Then Continue For
            End If
            If Strings.Right(_skvName(i), 1) = "*" Then _drawPen.Color = Color.Red Else _drawPen.Color = Color.DarkGreen
            g.DrawEllipse(_drawPen, lprsx(i) - 5, lprsy(i) - 5, 10, 10)
            g.DrawLine(_drawPen, lprsx(i) - 7, lprsy(i), lprsx(i) + 7, lprsy(i))
            g.DrawString(_skvName(i), drawFont1, Brushes.DarkGreen, lprsx(i) + 6, lprsy(i) - 14)
        Next i

        ' Working area.
        If lrabzonex1 <> -1 Then
            _drawPen.Color = ColorTranslator.FromOle(&HFF00FF)
            _drawPen.DashStyle = Drawing2D.DashStyle.Dash
            g.DrawRectangle(_drawPen, lrabzonex1_, lrabzoney1_, lrabzonex2_ - lrabzonex1_, lrabzoney2_ - lrabzoney1_)
            _drawPen.DashStyle = Drawing2D.DashStyle.Solid
        End If
        _drawPen.Color = Color.Black

        If _planCache IsNot Nothing Then _planCache.Dispose()
        _planCache = LargeBitmap.Clone(New Rectangle(0, 0, Math.Max(W0, 1), Math.Max(H0, 1)), LargeBitmap.PixelFormat)
        Dim oldImage As System.Drawing.Image = DrawingPanel.Image
        DrawingPanel.Image = LargeBitmap
        ' The copy with the last mouse move's marks is not needed again.
        If oldImage IsNot Nothing AndAlso oldImage IsNot LargeBitmap Then oldImage.Dispose()
        DrawingPanel.Refresh()
        irazch = 0
        irisvhod = 0
        On Error GoTo 0
        Exit Sub
99:
        irisvhod = 0
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Column of the nearest borehole (the "nearest borehole" section).
    ''' </summary>
    Private Sub NearestColumn(ByVal x As Double, ByVal y As Double)
        Dim j, ka As Short
        Dim d, da As Double
        ka = 0
        For j = 1 To UBound(_skvName)
            If _skvRow(j) <= 0 Then Continue For
            d = (x - _skvX(j)) ^ 2 + (y - _skvY(j)) ^ 2
            If ka = 0 Or d < da Then ka = j : da = d
        Next j
        If ka = 0 Then LskviValues(1) = 0 : SlskviString = "0" : Exit Sub
        ColumnAt(ka, 0, 0)
    End Sub

    ''' <summary>
    ''' Absolute level (m) of the pile tip of the cap nearest to the point: cap top (column 5,
    ''' relative to BoreholeForm.Text1) minus the cap height and the pile length.
    ''' </summary>
    Private Function NearestTip(ByVal x As Double, ByVal y As Double) As Double
        Dim i, ka As Short
        Dim d, da As Double
        ka = 0
        For i = 1 To UBound(_capX)
            If IshFTable(i) = 0 Then Continue For
            d = (x - _capX(i)) ^ 2 + (y - _capY(i)) ^ 2
            If ka = 0 Or d < da Then ka = i : da = d
        Next i
        If ka = 0 Then Return fplans
        ipris = IshFTable(ka) : priss()
        Return Val(sros(IshFTable(ka), 5)) + Val(BoreholeForm.Text1.Text) - Val(shr) - Val(sdl)
    End Function

    ''' <summary>
    ''' Writes the soil mass for the 3D view to file_z, and into figures for the view: one box
    ''' ("1") per layer and grid cell of liplans mm, from the top of the column (or the level fplans when ZtmFlag is set) down to
    ''' the bottom of the piles, and the caps as boxes named "f". Levels and plan positions are in
    ''' m; the footer values that follow "end" are set here.
    ''' </summary>
    Private Sub ris3d(ByVal xmin As Double, ByVal xmax As Double, ByVal ymin As Double, ByVal ymax As Double)
        Dim i, k As Short
        Dim x, y, zt, zb, zbot, x1, y1, x2, y2 As Double
        Dim c As Color
        Dim base As Double = Val(BoreholeForm.Text1.Text)
        zbot = _limit3DZMin / 1000 + base
        If liplans <= 0 Then liplans = 5000
        ' The mass is written about the centre of the plan: plan mm plus the offsets
        ' _limit3DXDelta/_limit3DYDelta that follow "end" (the Revit export and the pit files
        ' take them off again).
        l_3dxmin = CInt(xmin) : l_3dxmax = CInt(xmax) : l_3dymin = CInt(ymin) : l_3dymax = CInt(ymax)
        _limit3DXDelta = (-(l_3dxmin + l_3dxmax)) / 2
        _limit3DYDelta = (-(l_3dymin + l_3dymax)) / 2
        ProgressBar.Min = 0 : ProgressBar.Max = 100 : ProgressBar.Value = 0
        ProgressBar.Left = DrawingPanel.Left : ProgressBar.Width = DrawingPanel.Width : ProgressBar.Top = DrawingPanel.Top + DrawingPanel.Height - ProgressBar.Height
        ProgressBar.Visible = True
        x = xmin
        Do While x < xmax
            ProgressBar.Value = CInt(100 * (x - xmin) / (xmax - xmin))
            Application.DoEvents()
            y = ymin
            Do While y < ymax
                x1 = (x + _limit3DXDelta) / 1000 : y1 = (y + _limit3DYDelta) / 1000
                x2 = (Math.Min(x + liplans, xmax) + _limit3DXDelta) / 1000 : y2 = (Math.Min(y + liplans, ymax) + _limit3DYDelta) / 1000
                ColumnAtPoint(x + liplans / 2, y + liplans / 2)
                zt = Val(SlskviString)
                For i = 1 To LskviValues(1)
                    zb = zt - LskviValues(31 + i) / 1000
                    Dim zTop As Double = zt
                    If ZtmFlag And zTop > fplans Then zTop = fplans
                    If zb < zbot Then zb = zbot
                    If zTop > zb Then
                        k = LskviValues(1 + i)
                        c = SoilColor(k)
                        WriteBox3d(x1, y1, x2, y2, zb, zTop, c, "v+", Str(k - 1) & "+", SoilName(k))
                    End If
                    zt = zt - LskviValues(31 + i) / 1000
                    If zt <= zbot Then Exit For
                Next i
                y = y + liplans
            Loop
            x = x + liplans
        Loop
        For i = 1 To UBound(_capX)
            k = IshFTable(i)
            If k = 0 Then Continue For
            sh_f.MS1.Row = i : sh_f.MS1.Col = 1
            If sh_f.MS1.Text = "*" Or Val(sh_f.MS1.Text) = 0 Then Continue For
            ipris = k : priss()
            c = Color.LightGray
            If likisp(k, 1) <> 0 Then c = ColorTranslator.FromOle(likisp(k, 1))
            WriteBox3d((_capX(i) - Val(sros(k, 3)) * 500 + _limit3DXDelta) / 1000, (_capY(i) - Val(sros(k, 4)) * 500 + _limit3DYDelta) / 1000, (_capX(i) + Val(sros(k, 3)) * 500 + _limit3DXDelta) / 1000, (_capY(i) + Val(sros(k, 4)) * 500 + _limit3DYDelta) / 1000, Val(sros(k, 5)) + base - Val(shr), Val(sros(k, 5)) + base, c, "p+", "f", "")
        Next i
        ProgressBar.Visible = False

        ' View values that follow "end": centre and extents (m and mm), steps and zoom.
        _centerX = ((xmin + xmax) / 2 + _limit3DXDelta) / 1000 : _centerY = ((ymin + ymax) / 2 + _limit3DYDelta) / 1000
        _centerXMeters = (xmin + xmax) / 2000 : _centerYMeters = (ymin + ymax) / 2000
        _centerZ = (_limit3DZMax + _limit3DZMin) / 2000 + base
        _depthStepMm = liplans : _depthStepM = CInt(liplans / 1000)
        _gridStep = liplans
        If wheel = 0 Then wheel = 1
    End Sub

    ''' <summary>
    ''' One box record in the layout Button2_Click reads: corners 10..13 of the base (10 and 12
    ''' on one X, 14 and 15 on one Y, as kot_chistka and the Revit export take them), the four
    ''' tops, colour (0..1), border flag, line width, name, section, layer and its name.
    ''' </summary>
    Private Sub WriteBox3d(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal zb As Double, ByVal zt As Double, ByVal c As Color, ByVal nm As String, ByVal ige As String, ByVal igeName As String)
        Dim px() As Double = {x1, x2, x1, x2}
        Dim py() As Double = {y1, y1, y2, y2}
        Dim i As Short
        file_z.WriteLine("1")
        For i = 0 To 3
            file_z.WriteLine(px(i)) : file_z.WriteLine(py(i)) : file_z.WriteLine(zb)
        Next i
        ' Tops in the order 12, 13, 10, 11.
        For Each i In New Short() {2, 3, 0, 1}
            file_z.WriteLine(px(i)) : file_z.WriteLine(py(i)) : file_z.WriteLine(zt)
        Next i
        file_z.WriteLine(c.R / 255) : file_z.WriteLine(c.G / 255) : file_z.WriteLine(c.B / 255)
        file_z.WriteLine((255 - 255 * TrackBar8.Value / 100) / 255)
        file_z.WriteLine(CheckBox8.Checked)
        file_z.WriteLine(1)
        file_z.WriteLine(nm)
        file_z.WriteLine(0)
        file_z.WriteLine(ige)
        If ige <> "f" Then file_z.WriteLine(igeName)
        ' The view shows the mass as it is written.
        If figures IsNot Nothing Then
            Dim fig As Figure = FigureCreator.CreateParallel(New Vector4(px(0), py(0), zb, 1), New Vector4(px(1), py(1), zb, 1), New Vector4(px(2), py(2), zb, 1), New Vector4(px(3), py(3), zb, 1), New Vector4(px(2), py(2), zt, 1), New Vector4(px(3), py(3), zt, 1), New Vector4(px(0), py(0), zt, 1), New Vector4(px(1), py(1), zt, 1), Color.FromArgb(CInt(255 - 255 * TrackBar8.Value / 100), c), CheckBox8.Checked, True, 1, nm)
            If fig IsNot Nothing Then
                If ige <> "f" Then fig.Ige = ige : fig.IgeName = igeName
                If CheckBox8.Checked Then fig.Ibor = 1 Else fig.Ibor = 0
                figures.Add(fig)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the table of base points.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        sh_bt.Show()
        sh_bt.Activate()
    End Sub

    ''' <summary>
    ''' Shows the table of boreholes (coordinates on the plan).
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        sh_skv.Show()
        sh_skv.Activate()
    End Sub

    ''' <summary>
    ''' Shows the table of pile caps (coordinates on the plan).
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        sh_f.Show()
        sh_f.Activate()
    End Sub

    ''' <summary>
    ''' Shows the table of the extra objects; closing it enables the plan again, and its Command1
    ''' redraws the plan (Timer1).
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Me.Enabled = False
        sh_obj.Show()
        sh_obj.Activate()
    End Sub

    ''' <summary>
    ''' Binds every cap on the plan to the borehole nearest to it (SkvNames).
    ''' </summary>
    Private Sub ToolStripButton17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton17.Click
        Dim i, j, ka, nb As Short
        Dim d, da As Double
        iuvcheck = 0
        i_err = 0
        Call checking()
        If i_err <> 0 Then Exit Sub
        PlanCoords()
        nb = 0
        For i = 1 To UBound(_capX)
            If IshFTable(i) = 0 Then Continue For
            sh_f.MS1.Row = i : sh_f.MS1.Col = 1
            If sh_f.MS1.Text = "*" Or Val(sh_f.MS1.Text) = 0 Then Continue For
            ka = 0
            For j = 1 To UBound(_skvX)
                If _skvRow(j) <= 0 Then Continue For
                d = (_capX(i) - _skvX(j)) ^ 2 + (_capY(i) - _skvY(j)) ^ 2
                If ka = 0 Or d < da Then ka = j : da = d
            Next j
            If ka <> 0 Then SkvNames(IshFTable(i)) = _skvName(ka) : nb = nb + 1
        Next i
        MsgBox("Скважины привязаны к ростверкам (" & Format(nb, "0") & ").", MsgBoxStyle.Information, "Привязка скважин")
        ris()
    End Sub

    ''' <summary>
    ''' Draws the whole plan again at its own scale.
    ''' </summary>
    Private Sub ToolStripButton23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton23.Click
        iuvel = 1
        iplan = 0
        irabzone1 = 0
        DrawingPanel.Cursor = Cursors.Default
        ris()
    End Sub

    ''' <summary>
    ''' Writes the AutoCAD script rplan.lsp with the settings of acad: the plan (Index 1) or the
    ''' section along X (2) or along Y (3) at a coordinate that is asked for. Each cap on the plan
    ''' goes through BuildDrawingCommands (dimensions and marks through razmer1), a cap on a turned
    ''' base point inside WriteUcsPushScript/WriteUcsPopScript; the section along X gets the pit
    ''' (kot_chistka1) when one has been built. Points are offsets from the point picked in
    ''' AutoCAD (x1, y1), in mm of the plan; section levels from the lowest pile tip (limit_y).
    ''' </summary>
    Friend Sub acad_plan(ByVal Index As Short)
        Dim i, k As Short
        Dim s As String
        Dim ang As Single
        iuvcheck = 0
        i_err = 0
        Call checking()
        If i_err <> 0 Then Exit Sub
        DwgIndex = Index
        DwgScaleIndex = Val(Mid(acad.Combo3.Text, 3))
        If DwgScaleIndex <= 0 Then DwgScaleIndex = 100
        PlanCoords()
        If DwgIndex > 1 Then
            If DwgIndex = 2 Then s = InputBox("Задайте координату Y разреза, мм:", "Разрез") Else s = InputBox("Задайте координату X разреза, мм:", "Разрез")
            If s = "" Then Exit Sub
            _pickX = Val(s) : _pickY = Val(s)
            Call limit_y()
        End If
        sselt = ColorCommand(acad.Label1(1).BackColor)
        sselt1 = ColorCommand(acad.Label1(3).BackColor)

        On Error GoTo 1
        FileOpen(1, stempdir_ & "rplan.lsp", OpenMode.Output)
        On Error GoTo 2
        PrintLine(1, "(command ""_osnap"" ""_non"")")
        PrintLine(1, "( setq xy1 ( getpoint ""Укажите точку вставки :"" ))")
        PrintLine(1, "( setq x1  ( car xy1))")
        PrintLine(1, "( setq y1  ( cadr xy1))")
        PrintLine(1, "( setq x2 x1)")
        PrintLine(1, "( setq y2 y1)")
        PrintLine(1, sselt)
        PrintLine(1, "(setvar ""celtype"" """ & acad.Combo1(1).Text & """)")
        AnchorOffsetX = 0 : AnchorOffsetY = 0
        _anchorX = 0 : _anchorY = 0 : _anchorX1 = 0 : _anchorY1 = 0
        _buttonIndex = 0 : _buttonIndexNew = 0
        _selectionMode = 1
        For i = 1 To UBound(_capX)
            k = IshFTable(i)
            If k = 0 Then Continue For
            sh_f.MS1.Row = i : sh_f.MS1.Col = 1
            If sh_f.MS1.Text = "*" Or Val(sh_f.MS1.Text) = 0 Or Val(sh_f.MS1.Text) > sh_bt.MS1.Rows - 1 Then Continue For
            sh_bt.MS1.Row = Val(sh_f.MS1.Text)
            sh_bt.MS1.Col = 1 : OffsetX = Val(sh_bt.MS1.Text)
            sh_bt.MS1.Col = 2 : OffsetY = Val(sh_bt.MS1.Text)
            sh_bt.MS1.Col = 4 : ang = Val(sh_bt.MS1.Text)
            sh_f.MS1.Col = 2 : _offsetXText = sh_f.MS1.Text
            sh_f.MS1.Col = 3 : _offsetYText = sh_f.MS1.Text
            _leftOffsetX = -Val(sros(k, 3)) * 500 : _rightOffsetX = Val(sros(k, 3)) * 500
            _bottomOffsetY = -Val(sros(k, 4)) * 500 : _topOffsetY = Val(sros(k, 4)) * 500
            _selectedIndex = i
            ' Sections leave out the caps of turned base points.
            _buttonOffset = ang
            If ang <> 0 And DwgIndex = 1 Then
                _drawMode = 1
                UcsZSuffix = Replace(Format(ang, "0.0###"), ",", ".")
                WriteUcsPushScript()
                BuildDrawingCommands()
                WriteUcsPopScript()
            Else
                _drawMode = 0
                BuildDrawingCommands()
            End If
        Next i
        If DwgIndex = 2 And System.IO.File.Exists(stempdir_ & "3dgm.3k$") And System.IO.File.Exists(stempdir_ & "3dgm.d$$") Then
            ' The pit lines are at absolute levels (mm): y1 is moved to the levels of the caps.
            s = Format(lymin1_f + Val(BoreholeForm.Text1.Text) * 1000, "0")
            PrintLine(1, "( setq y1 (- y1 " & s & "))")
            OffsetX = _pickX / 1000 : OffsetY = _pickY / 1000
            _isCotDwg = False
            kot_chistka1()
            PrintLine(1, "( setq y1 (+ y1 " & s & "))")
        End If
        FileClose(1)
        On Error GoTo 0
        If stempdir_common <> stempdir_ Then FileCopy(stempdir_ & "rplan.lsp", stempdir_common & "rplan.lsp")
        MsgBox("Файл rplan.lsp сгенерирован успешно.", MsgBoxStyle.Information, "Чертеж AutoCAD")
        Exit Sub
1:
        MsgBox("Ошибка создания файла rplan.lsp.", MsgBoxStyle.Critical, "Ошибка")
        On Error GoTo 0
        Exit Sub
2:
        MsgBox("Ошибка записи файла rplan.lsp.", MsgBoxStyle.Critical, "Ошибка")
        FileClose(1)
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' The AutoCAD colour command of an acad swatch (White 7, Red 1, Yellow 2, Lime 3, Cyan 4,
    ''' Blue 5, Magenta 6).
    ''' </summary>
    Private Function ColorCommand(ByVal c As Color) As String
        Dim i As Short
        Dim cl() As Color = {Color.Red, Color.Yellow, Color.Lime, Color.Cyan, Color.Blue, Color.Magenta}
        For i = 0 To 5
            If ColorTranslator.ToOle(c) = ColorTranslator.ToOle(cl(i)) Then Return "(command ""_color"" """ & Format(i + 1, "0") & """)"
        Next i
        Return "(command ""_color"" ""7"")"
    End Function

    ''' <summary>The last picture of the GL view that GrabScreenShotToClipboard took.</summary>
    Private _glShot As Bitmap

    ''' <summary>
    ''' Reads the picture of the GL view, keeps it (_glShot) and puts it on the clipboard; without
    ''' a GL context the control's own drawing is taken.
    ''' </summary>
    Private Sub GrabScreenShotToClipboard(ByVal ctl As GLControl)
        Dim w As Integer = Math.Max(ctl.ClientSize.Width, 1)
        Dim h As Integer = Math.Max(ctl.ClientSize.Height, 1)
        Dim bmp As New Bitmap(w, h, Imaging.PixelFormat.Format32bppArgb)
        If ctl.Context Is Nothing Then
            ctl.DrawToBitmap(bmp, New Rectangle(0, 0, w, h))
        Else
            ctl.MakeCurrent()
            Dim data As Imaging.BitmapData = bmp.LockBits(New Rectangle(0, 0, w, h), Imaging.ImageLockMode.WriteOnly, Imaging.PixelFormat.Format32bppArgb)
            GL.ReadPixels(0, 0, w, h, PixelFormat.Bgra, PixelType.UnsignedByte, data.Scan0)
            bmp.UnlockBits(data)
            bmp.RotateFlip(RotateFlipType.RotateNoneFlipY)
        End If
        _glShot = bmp
        My.Computer.Clipboard.SetImage(bmp)
    End Sub

    ''' <summary>
    ''' Draws the figures of the soil mass: the camera looks at the centre (_centerX/Y/Z) from a
    ''' distance set by the extents and the zoom (wheel), turned by _rotationY and TrackBar11 and
    ''' tilted by dTeta. Figures whose layer is switched off in FiguresGrid (Ige ends in "-") are
    ''' left out.
    ''' </summary>
    Private Sub GlControl1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GlControl1.Paint
        Dim w As Integer = Math.Max(GlControl1.ClientSize.Width, 1)
        Dim h As Integer = Math.Max(GlControl1.ClientSize.Height, 1)
        Dim size, dist, zoom As Double
        ' Without a GL context the control is a plain one and nothing is drawn.
        If GlControl1.Context Is Nothing Then Exit Sub
        Try
            GlControl1.MakeCurrent()
            GL.Viewport(0, 0, w, h)
            GL.ClearColor(Color.White)
            GL.Clear(ClearBufferMask.ColorBufferBit Or ClearBufferMask.DepthBufferBit)
            GL.Enable(EnableCap.DepthTest)
            size = Math.Max(l_3dxmax - l_3dxmin, l_3dymax - l_3dymin) / 1000
            If size <= 0 Then size = 10
            zoom = Math.Pow(1.1, wheel)
            dist = 2 * size / zoom
            Dim proj As Matrix4 = Matrix4.CreatePerspectiveFieldOfView(CSng(Math.PI / 4), CSng(w / h), 0.1F, CSng(dist * 10 + 1000))
            GL.MatrixMode(MatrixMode.Projection)
            GL.LoadMatrix(proj)
            Dim eye As New Vector3(0, CSng(-dist * Math.Cos(dTeta)), CSng(dist * Math.Sin(dTeta) + dist * 0.5))
            Dim view As Matrix4 = Matrix4.LookAt(eye, Vector3.Zero, Vector3.UnitZ)
            GL.MatrixMode(MatrixMode.Modelview)
            GL.LoadMatrix(view)
            GL.Rotate(_rotationY + TrackBar11.Value, 0, 0, 1)
            GL.Translate(-_centerX, -_centerY, -_centerZ)
            If figures IsNot Nothing Then
                For Each fig As Figure In figures
                    If fig Is Nothing Then Continue For
                    If Strings.Right(fig.Ige, 1) = "-" Then Continue For
                    fig.Draw()
                Next fig
            End If
            GlControl1.SwapBuffers()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub GlControl1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GlControl1.MouseDown
        isPress = True
        X1 = e.X : Y1 = e.Y
    End Sub

    Private Sub GlControl1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GlControl1.MouseUp
        isPress = False
    End Sub

    ''' <summary>
    ''' A drag turns the view (sideways) and tilts it (up and down).
    ''' </summary>
    Private Sub GlControl1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GlControl1.MouseMove
        If Not isPress Then Exit Sub
        _rotationY = _rotationY + (e.X - X1) / 2
        dTeta = dTeta + (e.Y - Y1) / 200
        If dTeta > 1.5 Then dTeta = 1.5
        If dTeta < -0.5 Then dTeta = -0.5
        X1 = e.X : Y1 = e.Y
        GlControl1.Invalidate()
    End Sub

    Private Sub GlControl1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GlControl1.MouseWheel
        wheel = wheel + Math.Sign(e.Delta)
        GlControl1.Invalidate()
    End Sub

    Private Sub TrackBar11_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar11.Scroll
        GlControl1.Invalidate()
    End Sub

End Class
