' Handles clicks on the plan panel in three modes, chosen by cursor and flags: recording a base
' point into sh_skv, creating an artificial borehole at the clicked point, and drawing a
' geological section between boreholes. The borehole branch appends matching rows to
' BoreholeForm.BoreholeGrid, LskvTable, sh_skv.MS1 and Form1.Combo9, so row indexes stay aligned
' across them. The section branch sets _distance1 for each scan step, calls issk and reads
' SlskviString and LskviValues back. It paints soil columns, an elevation scale and, optionally,
' the pile cap under the saved mouse point onto Graf10. It leaves _scale, _distance1, liplans and
' irazch changed for later handlers.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class PlanForm
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Which branch runs depends on the cursor, irabzone and i_trans_plan; the section branch
    ''' depends only on ToolStripButton28 and can run after the borehole branch on the same click.
    ''' </summary>
    Private Sub P1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DrawingPanel.Click
        Dim LL1 As Integer
        Dim hk As Integer
        Dim yy As Single
        Dim hk1, hk2 As Short
        Dim hkk As Short
        Dim yy1, yy2 As Single
        Dim fitScale As Single
        Dim yhod As Single
        Dim scale1 As Single
        Dim hkk1 As Integer
        Dim k As Short
        Dim st As String

        ' Once a section has been drawn (irazch = 1 at the end), later clicks return here and
        ' leave the section on screen.
        If irazch = 1 Then Exit Sub
        If DrawingPanel.Cursor Is Cursors.Cross And irabzone = 0 And i_trans_plan = 3 Then
            ' The offsets in mm from base point 1 (at _baseX, lprby on the panel). Y is subtracted
            ' because screen Y grows downward.
            sh_skv.MS1.Col = 1 : sh_skv.MS1.Text = "1" : sh_skv.MS1.Col = 2 : sh_skv.MS1.Text = Format((_planMouseX - _baseX) / _scale, "0") : sh_skv.MS1.Col = 3 : sh_skv.MS1.Text = Format(-(lypl - lprby) / _scale, "0") : ris()
            ' The borehole is placed: the cross cursor (Timer3) ends with the mode.
            DrawingPanel.Cursor = Cursors.Default
            ' Ends base-point mode, runs the ToolStripButton3 handler and scrolls sh_skv back to
            ' i_row_skv before leaving.
            i_trans_plan = 0 : ToolStripButton3_Click(ToolStripButton3, New System.EventArgs()) : sh_skv.MS1.TopRow = i_row_skv : Exit Sub
        End If
        If DrawingPanel.Cursor Is Cursors.Cross And irabzone = 0 Then
            ' The grid keeps a header row and a trailing row, so Rows = 1002 means 1000 boreholes
            ' already exist; one more is refused.
            If BoreholeForm.BoreholeGrid.Rows > 1001 Then MsgBox("Количесиво скважин не более 1000", MsgBoxStyle.Critical, "Скважины") : ToolStripButton27.Checked = False : DrawingPanel.Cursor = Cursors.Default : Exit Sub

            ' Projects the click onto the line between the two boreholes, measured from the first;
            ' e.g. _distance1 = 3000, _distance2 = 4000, _thirdDistance = 5000 gives (9e6 - 16e6 +
            ' 25e6) / 2 / 5000 = 1800.
            _distance1 = CInt((_distance1 ^ 2 - _distance2 ^ 2 + _thirdDistance ^ 2) / 2 / _thirdDistance)
            ' With no second borehole, the interpolation point sits on the first one.
            If spre2 = "" Then _distance1 = 0

            ' issk reads _distance1; SlskviString, SlskviString1 and LskviValues are read right
            ' after it to fill the new row.
            Call issk()
            iplan = 0
321:        If _isPointPending = True Then
                ' Automatic naming: with spre1 = "5" and spre2 = "7" the first try is "5-7 [1]*";
                ' each clash raises the number and rescans.
                hk1 = 1
3213:           SsString = spre1 & " [" & Format(hk1, "0") & "]*"
                If spre2 <> "" Then SsString = spre1 & "-" & spre2 & " [" & Format(hk1, "0") & "]*"
                BoreholeForm.BoreholeGrid.Col = 0
                For k = 1 To BoreholeForm.BoreholeGrid.Rows - 2
                    BoreholeForm.BoreholeGrid.Row = k
                    ' The GoTo restarts the scan from row 1, so the accepted name differs from
                    ' every existing name, not just the rows after the clash.
                    If SsString = BoreholeForm.BoreholeGrid.Text Then hk1 = hk1 + 1 : GoTo 3213
                Next
            Else
                ' Manual naming; the "*" suffix marks the borehole as artificial, so the user may
                ' not type it.
                SsString = InputBox("Задайте номер или имя скважины (к имени(номеру) будет добавлен символ *) :", "Скважина")
                If InStr(1, SsString, "*", CompareMethod.Binary) > 0 Then MsgBox("Символ * зарезервирован программой. Перезадайте имя (номер) скважины.", MsgBoxStyle.Information, "Скважина") : GoTo 321
                ' An empty answer (including Cancel) leaves before any grid is changed.
                If SsString = "" Then Exit Sub
                SsString = SsString & "*"
                BoreholeForm.BoreholeGrid.Col = 0
                For k = 1 To BoreholeForm.BoreholeGrid.Rows - 2
                    BoreholeForm.BoreholeGrid.Row = k
                    If SsString = BoreholeForm.BoreholeGrid.Text Then MsgBox("Скважина с именем (номером) " & SsString & " уже существует", MsgBoxStyle.Information, "Скважина") : GoTo 321
                Next
            End If
            ' The new data row goes in at Rows - 2, which keeps the trailing row last, as the
            ' loops up to Rows - 2 expect.
            BoreholeForm.BoreholeGrid.Rows = BoreholeForm.BoreholeGrid.Rows + 1
            BoreholeForm.BoreholeGrid.Row = BoreholeForm.BoreholeGrid.Rows - 2
            BoreholeForm.BoreholeGrid.Text = SsString
            BoreholeForm.BoreholeGrid.Col = 1
            BoreholeForm.BoreholeGrid.Text = SlskviString
            BoreholeForm.BoreholeGrid.Col = 2
            BoreholeForm.BoreholeGrid.Text = SlskviString1

            ' In LskviValues, index 1 is the layer count, 2–31 are BoreholeForm.SoilGrid rows for the soil
            ' colour, and 32–61 are layer thicknesses in mm, as the section loop reads them.
            For hk1 = 1 To 61
                ' Copies the whole 61-value layer record so the section loop can read this
                ' borehole like any measured one.
                LskvTable(BoreholeForm.BoreholeGrid.Row, hk1) = LskviValues(hk1)
            Next

            ' sh_skv.MS1 gets the borehole's plan coordinates in mm, computed relative to the
            ' reference row isbl.
            sh_skv.MS1.Rows = sh_skv.MS1.Rows + 1
            sh_skv.MS1.Row = sh_skv.MS1.Rows - 1

            sh_skv.MS1.Col = 0
            sh_skv.MS1.Text = SsString
            sh_skv.MS1.Col = 1
            sh_skv.MS1.Text = sisbl
            sh_skv.Visible = True
            sh_skv.Visible = False
            sh_skv.MS1.Col = 2
            ' Coordinates are taken from row isbl's stored values plus the on-screen offset from
            ' that borehole's panel point.
            sh_skv.MS1.Row = isbl
            st = sh_skv.MS1.Text
            sh_skv.MS1.Row = sh_skv.MS1.Rows - 1
            ' E.g. stored X 12000, _planMouseX 350, lprsx(isbl) 300, _scale 0.05 px/mm gives 12000
            ' + 50 / 0.05 = 13000.
            sh_skv.MS1.Text = Format(Val(st) + (_planMouseX - lprsx(isbl)) / _scale, "0")
            sh_skv.MS1.Col = 3
            sh_skv.MS1.Row = isbl
            st = sh_skv.MS1.Text
            sh_skv.MS1.Row = sh_skv.MS1.Rows - 1
            ' Y is subtracted because panel Y grows downward, as in the base-point branch.
            sh_skv.MS1.Text = Format(Val(st) - (lypl - lprsy(isbl)) / _scale, "0")

            Form1.Combo9.Items.Add(SsString)

            Call ris()
            ' Only a name typed by the user triggers the reminder; automatically named boreholes
            ' skip it.
            If _isPointPending = False Then MsgBox("После создания искусственной скважины рекомендуется повторно выполнить проверку исходных данных по скважинам.", MsgBoxStyle.Information, "Искусственная скважина")
        End If


        ' The error handler covers only the section drawing below; errors in the branches above
        ' are not routed to it.
        On Error GoTo 75
        If ToolStripButton28.Checked = True Then
            ' A zero step is replaced by 1000 mm so the prompt has a default.
            If liplans = 0 Then liplans = 1000

            st = InputBox("Задайте шаг(мм) сканирования (сетку) - рекомендуемое значение не менее 1000мм :", "Шаг сканирования", Format(liplans, "0"))
            If st = "" Then ToolStripButton28.Checked = False : Exit Sub
            ' A non-numeric or zero step exits but leaves ToolStripButton28 checked.
            If Val(st) = 0 Then Exit Sub
            liplans = Val(st)

            Graf10.Clear(Color.White)

            Dim hmax, hmin As Single


            hmax = 0 : hmin = 0 : yy2 = 0 : hkk = BoreholeForm.BoreholeGrid.Row
            For k = 1 To BoreholeForm.BoreholeGrid.Rows - 2
                BoreholeForm.BoreholeGrid.Row = k : BoreholeForm.BoreholeGrid.Col = 1
                ' Column 1 holds the top elevation in metres; LL1 sums layer thicknesses (indexes
                ' 32 onward) in mm.
                yy2 = Val(BoreholeForm.BoreholeGrid.Text) : LL1 = 0
                For hk1 = 1 To LskvTable(k, 1)
                    LL1 = LL1 + LskvTable(k, 31 + hk1)
                Next
                ' The first row seeds both extremes, so hmax is the highest top and hmin the
                ' deepest bottom of all boreholes.
                If k = 1 Then hmax = yy2 : hmin = yy2 - LL1 / 1000
                If hmax < yy2 Then hmax = yy2
                If hmin > yy2 - LL1 / 1000 Then hmin = yy2 - LL1 / 1000
            Next
            yhod = hmax - hmin
            ' yhod is pixels per mm of depth, leaving 100 px for margins; e.g. a 600 px panel and
            ' a 10 m range give 500 / 10 / 1000 = 0.05, i.e. 50 px per metre.
            yhod = (DrawingPanel.ClientRectangle.Height - 100) / yhod / 1000

3:          fitScale = (DrawingPanel.ClientRectangle.Width - 150) / ((_thirdDistance / _scale) + liplans)
            ' fitScale fits the span (_thirdDistance plan pixels / _scale = mm) plus one step into
            ' width - 150; e.g. 1000 px / (50000 + 1000) mm ≈ 0.0196 px/mm. scale1 keeps the plan
            ' scale, while _scale stays at the section scale after this.
            scale1 = _scale
            If _scale > fitScale Then _scale = fitScale
            ' Keeps each column at least 3 px wide by widening the step, then recomputes fitScale,
            ' which depends on liplans, from the plan scale.
            If liplans * _scale <= 3 And _scale <> 0 Then liplans = 3 / _scale + 1 : _scale = scale1 : GoTo 3
            BoreholeForm.BoreholeGrid.Row = hkk

            DrawingPanel.ForeColor = Color.Black : _drawPen.Width = 1 : _drawPen.Color = Color.Black

            ' Docks the progress bar along the bottom edge of the panel.
            ProgressBar.Left = DrawingPanel.Left : ProgressBar.Width = DrawingPanel.Width : ProgressBar.Top = DrawingPanel.Top + DrawingPanel.Height - ProgressBar.Height
            ProgressBar.Min = 0 : ProgressBar.Value = 0 : ProgressBar.Max = 100 : ProgressBar.Visible = True

            hk2 = 0
            ' The step is in plan pixels (mm × scale1), matching _distance1 and _thirdDistance,
            ' which issk receives in plan pixels.
            For hkk1 = 0 To _thirdDistance Step liplans * scale1
                ProgressBar.Value = (hkk1 / _thirdDistance) * 100
                ' A final partial step is snapped to _thirdDistance, so the last column always
                ' lies on the second borehole; the loop then ends on the next increment.
                If hkk1 + (liplans * scale1) > _thirdDistance Then hkk1 = _thirdDistance
                _distance1 = (hkk1)
                Call issk()
                yy1 = Val(SlskviString)
                ' Starts at 31 so the first layer reads thickness index 32 and soil row index 2
                ' (hk1 - 30).
                hk1 = 31

                ' Column centres are laid out symmetrically around the panel centre, one step
                ' width apart, counted by hk2.
                hk = CInt(DrawingPanel.ClientRectangle.Width / 2 - (CInt(_thirdDistance / scale1 * _scale / 2)) - CInt(liplans * _scale / 2))
                hk = hk + (hk2 * CInt(liplans * _scale)) : hk2 = hk2 + 1
                For k = 1 To LskviValues(1)
                    hk1 = hk1 + 1
                    ' The layer's fill colour is the back colour of column 13 in that soil's
                    ' SoilGrid row.
                    BoreholeForm.SoilGrid.Row = LskviValues(hk1 - 30) : BoreholeForm.SoilGrid.Col = 13
                    Dim sbr As New SolidBrush(BoreholeForm.SoilGrid.CellBackColor)

                    DrawingPanel.ForeColor = Color.Black : _drawPen.Color = Color.Black
                    ' Top edge is 50 px plus the drop from hmax; height is thickness in mm times
                    ' yhod (the /1000*1000 cancels).
                    Graf10.FillRectangle(sbr, CInt(hk - (liplans * _scale / 2)), CInt(50 + ((hmax - yy1) * 1000 * yhod)), CInt(liplans * _scale), CInt(LskviValues(hk1) / 1000 * 1000 * yhod))
                    Graf10.DrawRectangle(_drawPen, CInt(hk - (liplans * _scale / 2)), CInt(50 + ((hmax - yy1) * 1000 * yhod)), CInt(liplans * _scale), CInt(LskviValues(hk1) / 1000 * 1000 * yhod))
                    ' Soil names are written only beside the last column, to the right, near each
                    ' layer's bottom edge.
                    If hkk1 = _thirdDistance Then
                        If LskviValues(hk1) <> 0 Then
                            BoreholeForm.SoilGrid.Col = 1
                            Graf10.DrawString(BoreholeForm.SoilGrid.Text, drawFont1, Brushes.Black, hk + (liplans * _scale / 2) + 10, 50 + ((hmax - yy1 + (LskviValues(hk1) / 1000)) * 1000 * yhod) - 20)
                        End If
                    End If
                    yy1 = yy1 - LskviValues(hk1) / 1000
                Next
            Next

            ' hk becomes the left end of the metre lines, 75 px past the outer column.
            hk = CInt(DrawingPanel.ClientRectangle.Width / 2 - (_thirdDistance / scale1 * _scale / 2) - CInt(liplans * _scale) - 75)
            ' A line every metre from hmax down. The left label is relative to BoreholeForm.Text1, the
            ' right one absolute.
            For yy = hmax To hmin Step -1
                ' Lines run from hmax downward in 1 m steps, so with a fractional hmax they sit at
                ' hmax, hmax - 1, and so on, not at whole metres.
                Graf10.DrawLine(_drawPen, CInt(DrawingPanel.ClientRectangle.Width / 2 + (_thirdDistance / scale1 * _scale / 2) + CInt(liplans * _scale) + 75), CInt(50 + ((hmax - yy) * 1000 * yhod)), hk, CInt(50 + ((hmax - yy) * 1000 * yhod)))
                Graf10.DrawString(Format(yy - Val(BoreholeForm.Text1.Text), "0.000"), drawFont1, Brushes.Black, hk, CInt(50 + ((hmax - yy) * 1000 * yhod)) - 10)
                Graf10.DrawString(Format(yy, "0.000"), drawFont1, Brushes.Black, CInt(DrawingPanel.ClientRectangle.Width / 2 + (_thirdDistance / scale1 * _scale / 2) + CInt(liplans * _scale) + 75) - 20, CInt(50 + ((hmax - yy) * 1000 * yhod)) - 10)
            Next

            If spre2 <> "" Then
                ' Distance in metres: e.g. 250 px at scale1 = 0.01 px/mm gives 25000 mm, shown as
                ' 25.0m.
                Graf10.DrawString("Расстояние между скважинами " & Format(_thirdDistance / scale1 / 1000, "0.0##") & "м", drawFont1, Brushes.Black, 10, DrawingPanel.ClientRectangle.Height - 25)
            End If

            ' Borehole names are placed above the first and last columns at y = 14.
            Graf10.DrawString("Скв." & spre1, drawFont1, Brushes.Black, DrawingPanel.ClientRectangle.Width / 2 - (_thirdDistance / scale1 * _scale / 2) - CInt(liplans * _scale), 14)
            If spre2 <> "" Then Graf10.DrawString("Скв." & spre2, drawFont1, Brushes.Black, DrawingPanel.ClientRectangle.Width / 2 + (_thirdDistance / scale1 * _scale / 2), 14)

            ' The pile cap overlay is drawn only when CapsOnSectionCheck is checked.
            If CapsOnSectionCheck.CheckState = CheckState.Unchecked Then GoTo 5673

            sh_f.MS1.Col = 1
            ' hkk keeps sh_f's current row, restored on both the hit path and the normal loop end.
            hkk = sh_f.MS1.Row

            For k = 1 To sh_f.MS1.Rows - 1
                sh_f.MS1.Row = k
                ' Rows marked "*" or holding zero in column 1 are skipped.
                If sh_f.MS1.Text = "*" Or Val(sh_f.MS1.Text) = 0 Then GoTo 562

                ' Hit test: the saved click must lie inside the cap's plan rectangle, half of
                ' column 3 (X) and column 4 (Y) in metres converted to plan pixels either side of
                ' its centre.
                If _pileXs(k) - Val(sros(IshFTable(k), 3)) * 1000 / 2 * scale1 < _savedMouseX And _pileXs(k) + Val(sros(IshFTable(k), 3)) / 2 * 1000 * scale1 > _savedMouseX Then
                    If lprfy(k) - Val(sros(IshFTable(k), 4)) / 2 * 1000 * scale1 < _savedMouseY And lprfy(k) + Val(sros(IshFTable(k), 4)) / 2 * 1000 * scale1 > _savedMouseY Then

                        If Val(sros(IshFTable(k), 3)) <= 0 Then GoTo 562
                        ' A negative igemp value stops the whole search rather than skipping this
                        ' cap.
                        If igemp(IshFTable(k), 1) < 0 Then Exit For

                        _distance1 = CInt((_savedDistance1 ^ 2 - _distance2 ^ 2 + _thirdDistance ^ 2) / 2 / _thirdDistance)
                        If spre2 = "" Then _distance1 = CInt(_thirdDistance / 2)
                        hk = CInt(DrawingPanel.ClientRectangle.Width / 2 - (CInt(_thirdDistance / scale1 * _scale / 2)) - CInt(liplans * _scale / 2))
                        ' Converts the plan-pixel position to section pixels (÷ scale1 × _scale),
                        ' measured from the first column's centre.
                        hk = hk + CInt(_distance1 / scale1 * _scale)
                        _drawPen.Width = 2
                        Dim b_f As New SolidBrush(ColorTranslator.FromOle(likisp(IshFTable(k), 2)))

                        ' priss is called for this cap; shr, sdl, isogsx, isogsy and the two
                        ' points are read after it.
                        ipris = IshFTable(k) : priss()

                        ' If the section line runs more across X than Y (|dx| >= |dy|), the cap is
                        ' cut along X using columns 3, 42, 127 and isogsx, otherwise along Y with
                        ' 4, 43, 128 and isogsy.
                        If Not (Math.Abs(_point1X - _point2X) < Math.Abs(_point1Y - _point2Y)) Then
                            ' Character 50 of column 93 chooses the upper block: along X, values 0
                            ' and 2 draw one block and 1 and 3 draw two offset by ± column 127 /
                            ' 2.
                            If Val(Mid(sros(IshFTable(k), 93), 50, 1)) = 0 Or Val(Mid(sros(IshFTable(k), 93), 50, 1)) = 2 Then
                                Graf10.FillRectangle(b_f, CInt(hk - Val(sros(IshFTable(k), 42)) * 1000 * _scale / 2 + isogsx * _scale), CInt(50 + ((hmax - Val(BoreholeForm.Text1.Text) - Val(sros(IshFTable(k), 5))) * 1000 * yhod)), CInt(Val(sros(IshFTable(k), 42)) * 1000 * _scale), CInt(Val(shr) * 1000 * yhod))
                                Graf10.DrawRectangle(_drawPen, CInt(hk - Val(sros(IshFTable(k), 42)) * 1000 * _scale / 2 + isogsx * _scale), CInt(50 + ((hmax - Val(BoreholeForm.Text1.Text) - Val(sros(IshFTable(k), 5))) * 1000 * yhod)), CInt(Val(sros(IshFTable(k), 42)) * 1000 * _scale), CInt(Val(shr) * 1000 * yhod))
                            End If
                            If Val(Mid(sros(IshFTable(k), 93), 50, 1)) = 1 Or Val(Mid(sros(IshFTable(k), 93), 50, 1)) = 3 Then
                                Graf10.FillRectangle(b_f, CInt(hk - Val(sros(IshFTable(k), 42)) * 1000 * _scale / 2 + (isogsx - Val(sros(IshFTable(k), 127)) / 2) * _scale), CInt(50 + ((hmax - Val(BoreholeForm.Text1.Text) - Val(sros(IshFTable(k), 5))) * 1000 * yhod)), CInt(Val(sros(IshFTable(k), 42)) * 1000 * _scale), CInt(Val(shr) * 1000 * yhod))
                                Graf10.DrawRectangle(_drawPen, CInt(hk - Val(sros(IshFTable(k), 42)) * 1000 * _scale / 2 + (isogsx - Val(sros(IshFTable(k), 127)) / 2) * _scale), CInt(50 + ((hmax - Val(BoreholeForm.Text1.Text) - Val(sros(IshFTable(k), 5))) * 1000 * yhod)), CInt(Val(sros(IshFTable(k), 42)) * 1000 * _scale), CInt(Val(shr) * 1000 * yhod))

                                Graf10.FillRectangle(b_f, CInt(hk - Val(sros(IshFTable(k), 42)) * 1000 * _scale / 2 + (isogsx + Val(sros(IshFTable(k), 127)) / 2) * _scale), CInt(50 + ((hmax - Val(BoreholeForm.Text1.Text) - Val(sros(IshFTable(k), 5))) * 1000 * yhod)), CInt(Val(sros(IshFTable(k), 42)) * 1000 * _scale), CInt(Val(shr) * 1000 * yhod))
                                Graf10.DrawRectangle(_drawPen, CInt(hk - Val(sros(IshFTable(k), 42)) * 1000 * _scale / 2 + (isogsx + Val(sros(IshFTable(k), 127)) / 2) * _scale), CInt(50 + ((hmax - Val(BoreholeForm.Text1.Text) - Val(sros(IshFTable(k), 5))) * 1000 * yhod)), CInt(Val(sros(IshFTable(k), 42)) * 1000 * _scale), CInt(Val(shr) * 1000 * yhod))
                            End If

                            Dim b_sh1 As New SolidBrush(ColorTranslator.FromOle(likisp(IshFTable(k), 1)))

                            ' Vertical positions use hmax minus BoreholeForm.Text1 minus column 5, the
                            ' same offset as the relative scale.
                            Graf10.FillRectangle(b_sh1, CInt(hk - Val(sros(IshFTable(k), 3)) * 1000 * _scale / 2), CInt(50 + ((hmax - Val(BoreholeForm.Text1.Text) - Val(sros(IshFTable(k), 5)) + Val(sros(IshFTable(k), 44))) * 1000 * yhod)), CInt(Val(sros(IshFTable(k), 3)) * 1000 * _scale), CInt((-Val(sros(IshFTable(k), 44)) + Val(shr)) * 1000 * yhod))
                            Graf10.DrawRectangle(_drawPen, CInt(hk - Val(sros(IshFTable(k), 3)) * 1000 * _scale / 2), CInt(50 + ((hmax - Val(BoreholeForm.Text1.Text) - Val(sros(IshFTable(k), 5)) + Val(sros(IshFTable(k), 44))) * 1000 * yhod)), CInt(Val(sros(IshFTable(k), 3)) * 1000 * _scale), CInt((-Val(sros(IshFTable(k), 44)) + Val(shr)) * 1000 * yhod))

                        Else
                            ' Along Y the pairing differs: 0 and 1 draw one block and 2 and 3 draw
                            ' two offset by ± column 128 / 2.
                            If Val(Mid(sros(IshFTable(k), 93), 50, 1)) = 0 Or Val(Mid(sros(IshFTable(k), 93), 50, 1)) = 1 Then
                                Graf10.FillRectangle(b_f, CInt(hk - Val(sros(IshFTable(k), 43)) * 1000 * _scale / 2 + isogsy * _scale), CInt(50 + ((hmax - Val(BoreholeForm.Text1.Text) - Val(sros(IshFTable(k), 5))) * 1000 * yhod)), CInt(Val(sros(IshFTable(k), 43)) * 1000 * _scale), CInt(Val(shr) * 1000 * yhod))
                                Graf10.DrawRectangle(_drawPen, CInt(hk - Val(sros(IshFTable(k), 43)) * 1000 * _scale / 2 + isogsy * _scale), CInt(50 + ((hmax - Val(BoreholeForm.Text1.Text) - Val(sros(IshFTable(k), 5))) * 1000 * yhod)), CInt(Val(sros(IshFTable(k), 43)) * 1000 * _scale), CInt(Val(shr) * 1000 * yhod))
                            End If

                            If Val(Mid(sros(IshFTable(k), 93), 50, 1)) = 2 Or Val(Mid(sros(IshFTable(k), 93), 50, 1)) = 3 Then
                                Graf10.FillRectangle(b_f, CInt(hk - Val(sros(IshFTable(k), 43)) * 1000 * _scale / 2 + (isogsy - Val(sros(IshFTable(k), 128)) / 2) * _scale), CInt(50 + ((hmax - Val(BoreholeForm.Text1.Text) - Val(sros(IshFTable(k), 5))) * 1000 * yhod)), CInt(Val(sros(IshFTable(k), 43)) * 1000 * _scale), CInt(Val(shr) * 1000 * yhod))
                                Graf10.DrawRectangle(_drawPen, CInt(hk - Val(sros(IshFTable(k), 43)) * 1000 * _scale / 2 + (isogsy - Val(sros(IshFTable(k), 128)) / 2) * _scale), CInt(50 + ((hmax - Val(BoreholeForm.Text1.Text) - Val(sros(IshFTable(k), 5))) * 1000 * yhod)), CInt(Val(sros(IshFTable(k), 43)) * 1000 * _scale), CInt(Val(shr) * 1000 * yhod))

                                Graf10.FillRectangle(b_f, CInt(hk - Val(sros(IshFTable(k), 43)) * 1000 * _scale / 2 + (isogsy + Val(sros(IshFTable(k), 128)) / 2) * _scale), CInt(50 + ((hmax - Val(BoreholeForm.Text1.Text) - Val(sros(IshFTable(k), 5))) * 1000 * yhod)), CInt(Val(sros(IshFTable(k), 43)) * 1000 * _scale), CInt(Val(shr) * 1000 * yhod))
                                Graf10.DrawRectangle(_drawPen, CInt(hk - Val(sros(IshFTable(k), 43)) * 1000 * _scale / 2 + (isogsy + Val(sros(IshFTable(k), 128)) / 2) * _scale), CInt(50 + ((hmax - Val(BoreholeForm.Text1.Text) - Val(sros(IshFTable(k), 5))) * 1000 * yhod)), CInt(Val(sros(IshFTable(k), 43)) * 1000 * _scale), CInt(Val(shr) * 1000 * yhod))

                            End If

                            Dim b_sh1 As New SolidBrush(ColorTranslator.FromOle(likisp(IshFTable(k), 1)))

                            Graf10.FillRectangle(b_sh1, CInt(hk - Val(sros(IshFTable(k), 4)) * 1000 * _scale / 2), CInt(50 + ((hmax - Val(BoreholeForm.Text1.Text) - Val(sros(IshFTable(k), 5)) + Val(sros(IshFTable(k), 44))) * 1000 * yhod)), CInt(Val(sros(IshFTable(k), 4)) * 1000 * _scale), CInt((-Val(sros(IshFTable(k), 44)) + Val(shr)) * 1000 * yhod))
                            Graf10.DrawRectangle(_drawPen, CInt(hk - Val(sros(IshFTable(k), 4)) * 1000 * _scale / 2), CInt(50 + ((hmax - Val(BoreholeForm.Text1.Text) - Val(sros(IshFTable(k), 5)) + Val(sros(IshFTable(k), 44))) * 1000 * yhod)), CInt(Val(sros(IshFTable(k), 4)) * 1000 * _scale), CInt((-Val(sros(IshFTable(k), 44)) + Val(shr)) * 1000 * yhod))
                        End If

                        ' The lowest block starts shr below the cap top, with width from column 7
                        ' and height sdl.
                        Dim b_r As New SolidBrush(ColorTranslator.FromOle(likisp(IshFTable(k), 3)))

                        Graf10.FillRectangle(b_r, CInt(hk - Val(sros(IshFTable(k), 7)) * 1000 * _scale / 2), CInt(50 + ((hmax - Val(BoreholeForm.Text1.Text) - Val(sros(IshFTable(k), 5)) + Val(shr)) * 1000 * yhod)), CInt(Val(sros(IshFTable(k), 7)) * 1000 * _scale), CInt(Val(sdl) * 1000 * yhod))
                        Graf10.DrawRectangle(_drawPen, CInt(hk - Val(sros(IshFTable(k), 7)) * 1000 * _scale / 2), CInt(50 + ((hmax - Val(BoreholeForm.Text1.Text) - Val(sros(IshFTable(k), 5)) + Val(shr)) * 1000 * yhod)), CInt(Val(sros(IshFTable(k), 7)) * 1000 * _scale), CInt(Val(sdl) * 1000 * yhod))

                        ' The caption gives the cap name, its top (column 5) and bottom (top minus
                        ' shr).
                        Graf10.DrawString("Ростверк " & sros(IshFTable(k), 1) & " (верх " & Format(Val(sros(IshFTable(k), 5)), "0.0##") & ", низ " & Format(Val(sros(IshFTable(k), 5)) - Val(shr), "0.0##") & ")", drawFont1, Brushes.Black, 10, DrawingPanel.ClientRectangle.Height - 15)
                        sh_f.MS1.Row = hkk
                        ' Only the first cap hit by the saved point is drawn.
                        Exit For

                    End If
                End If
562:
            Next
            sh_f.MS1.Row = hkk

5673:       ProgressBar.Visible = False : irazch = 1
            ' Hides the progress bar; irazch = 1 blocks further clicks at the first line.
            On Error GoTo 0
        End If
        ' Reassigning the image shows what was painted, and it runs for every click that gets this
        ' far.
        DrawingPanel.Image = LargeBitmap


        Exit Sub

75:
        ' Any runtime error in the section drawing ends here with a data-check message; the error
        ' trap is then turned off.
        MsgBox("Ошибка. Прверьте корректность заданных исходных данных.", MsgBoxStyle.Critical, "Ошибка")
        On Error GoTo 0
    End Sub
End Class
