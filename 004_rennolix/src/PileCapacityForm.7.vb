' Draws a cross-section of the selected borehole, runs two timers that disable themselves on their
' first tick, and handles events from the Text2 control array and the pressure list in Combo11.
' DrawPile reads layer counts and thicknesses from LskvTable, and soil names and codes from
' BoreholeForm's grids, and draws them with the shared Graf, _graphPen and _fillBrush. When Check2
' is ticked it calls priss, which splits Text2(10) into _hrText, _pileTypeText and _designLoad,
' and then places the foot and pile-bottom lines. priss must run before those fields are read.
' DrawPile moves the BoreholeForm grid cursors and puts them back before it returns normally.
Partial Friend Class PileCapacityForm
    Inherits System.Windows.Forms.Form

    Public WithEvents Timer3 As System.Windows.Forms.Timer
    Public WithEvents Check5 As CheckBox
    Public WithEvents Check4 As CheckBox
    Public WithEvents Combo11 As ComboBox
    Public WithEvents Check3 As CheckBox
    Public WithEvents Check2 As CheckBox
    Public WithEvents Option5 As RadioButton
    Public WithEvents Option3 As RadioButton
    ''' <summary>
    ''' Each tick handler turns its timer off before doing anything, so each tick runs only once per
    ''' time the timer is enabled.
    ''' </summary>
    Public WithEvents Timer2 As System.Windows.Forms.Timer
    Public WithEvents argreg As ToolStripMenuItem
    Public WithEvents rgeg54 As ToolStripMenuItem
    Public WithEvents argreg1 As ToolStripMenuItem
    Public WithEvents argreg2 As ToolStripMenuItem

    ''' <summary>
    ''' When b_red is set, replays the click handler of the menu item chosen in red_paket.ComboBox1
    ''' and then clears the flag. Otherwise it runs sp24_Click with AltHelpMenuItem as the sender.
    ''' </summary>
    Private Sub Timer2_Tick(eventSender As Object, eventArgs As EventArgs) Handles Timer2.Tick
        Timer2.Enabled = False
        If b_red = True Then
            ' Indices 0 to 3 map straight to argreg, rgeg54, argreg1 and argreg2, whether or not
            ' those items are checked.
            If red_paket.ComboBox1.SelectedIndex = 0 Then argreg_Click(argreg, New System.EventArgs)
            If red_paket.ComboBox1.SelectedIndex = 1 Then rgeg54_Click(rgeg54, New System.EventArgs)
            If red_paket.ComboBox1.SelectedIndex = 2 Then argreg1_Click(argreg1, New System.EventArgs)
            If red_paket.ComboBox1.SelectedIndex = 3 Then argreg2_Click(argreg2, New System.EventArgs)
            ' Index 4 re-clicks each of the four items that is currently checked, so several
            ' handlers can run in one tick.
            If red_paket.ComboBox1.SelectedIndex = 4 And argreg.Checked = True Then argreg_Click(argreg, New System.EventArgs)
            If red_paket.ComboBox1.SelectedIndex = 4 And rgeg54.Checked = True Then rgeg54_Click(rgeg54, New System.EventArgs)
            If red_paket.ComboBox1.SelectedIndex = 4 And argreg1.Checked = True Then argreg1_Click(argreg1, New System.EventArgs)
            If red_paket.ComboBox1.SelectedIndex = 4 And argreg2.Checked = True Then argreg2_Click(argreg2, New System.EventArgs)
            ' Clearing the flag sends the next tick to the sp24_Click branch.
            b_red = False
        Else
            sp24_Click(AltHelpMenuItem, New System.EventArgs)
        End If
    End Sub
    ''' <summary>
    ''' Shows the notice box once, because the timer is disabled before the box is shown. Style 48
    ''' is the exclamation icon.
    ''' </summary>
    Private Sub Timer3_Tick(eventSender As Object, eventArgs As EventArgs) Handles Timer3.Tick
        Dim i As Int16
        Timer3.Enabled = False
        i = MsgBox("Вы работаете с демонстрационной версией программы !", 48, "Сообщение программы")
    End Sub

    ''' <summary>
    ''' Shared by all instances and reused on every redraw, so DrawPile does not create a font per
    ''' call.
    ''' </summary>
    Private Shared ReadOnly _pileLabelFont As New Font("Arial", 7, FontStyle.Regular)

    ''' <summary>
    ''' Draws the borehole selected in Combo9. Combo9 index n maps to BoreholeGrid row n+1. For that row,
    ''' LskvTable column 1 holds the layer count. Columns 2.. hold each layer's row in SoilGrid, and
    ''' columns 32.. hold each layer's thickness. Thickness divided by 1000 gives the elevation
    ''' drop.
    ''' </summary>
    Private Sub DrawPile()
        Dim Font2 As Font = _pileLabelFont
        Dim zsvaj_trak As Single
        Dim zsvaj As Single
        Dim osadka As Single
        Dim vse As Integer
        Dim s, t As Integer
        Dim ht As Single
        Dim prid As Single
        Dim son_sum As Integer
        Dim ngr As Short
        Dim summa1 As Integer
        Dim maxh As Integer
        Dim i_x, i_y As Short, i_w, i_h As Integer
        Dim i As Short, ni As Single
        Dim i_r1, i_r2 As Short
        ' Any runtime error below jumps to ox, which reports it and closes the form.
        On Error GoTo ox
        ' The SoilGrid and BoreholeGrid cursors are moved to read cells, so their positions are saved here and
        ' put back at the end.
        i_r1 = BoreholeForm.SoilGrid.Row
        i_r2 = BoreholeForm.SoilGrid.Col
        i_x = BoreholeForm.BoreholeGrid.Row
        i_y = BoreholeForm.BoreholeGrid.Col

        Graf.Clear(Color.White)
        ' Only BoreholeGrid.Row is moved here. Its saved position i_x is restored at the end of a
        ' normal draw.
        BoreholeForm.BoreholeGrid.Row = (Combo9.SelectedIndex) + 1
        ' Selecting the last BoreholeGrid row draws nothing beyond the cleared canvas.
        If BoreholeForm.BoreholeGrid.Row = BoreholeForm.BoreholeGrid.Rows - 1 Then
            Exit Sub
        End If
        ' s and t are the picture's client size. The frame is 20% as wide and 90% as tall, and
        ' sits centred; for example, s=500 and t=400 give a 100×360 box with its corner at
        ' (200,20).
        s = _clientWidthPic1
        t = _clientHeightPic1
        i_w = s * 0.2
        i_h = t * 0.9
        _graphPen.Width = 3
        _graphPen.DashStyle = Drawing2D.DashStyle.Solid
        _graphPen.Width = 2
        _graphPen.Color = Color.Black
        Graf.DrawRectangle(_graphPen, CInt((s - i_w) / 2), CInt((t - i_h) / 2), i_w, i_h)
        BoreholeForm.BoreholeGrid.Col = 0
        ' Captions the drawing with BoreholeGrid column 0 of the selected row, in the lower-left
        ' corner.
        Graf.DrawString("Скв. " + BoreholeForm.BoreholeGrid.Text, Font2, Brushes.Black, 10, t - 20)
        summa1 = 0
        maxh = 0
        ' First pass: totals every layer thickness (columns 32 and up) into summa1, which vse
        ' keeps as the full depth.
        For i = 1 To LskvTable(BoreholeForm.BoreholeGrid.Row, 1)
            summa1 = summa1 + LskvTable(BoreholeForm.BoreholeGrid.Row, i + 31)
            If maxh < LskvTable(BoreholeForm.BoreholeGrid.Row, i + 31) And i <> LskvTable(BoreholeForm.BoreholeGrid.Row, 1) Then maxh = LskvTable(BoreholeForm.BoreholeGrid.Row, i + 31)
        Next i
        vse = summa1
        ' ni is pixels per thickness unit. A total of 12000 with i_h=360 gives ni=0.03, so a layer
        ' of 3000 is drawn 90 px tall.
        ni = i_h / (summa1)
        summa1 = 0
        _graphPen.Width = 2
        ' Draws each layer's lower boundary and labels it with the soil name from SoilGrid column 1.
        For i = 1 To LskvTable(BoreholeForm.BoreholeGrid.Row, 1)
            summa1 = summa1 + LskvTable(BoreholeForm.BoreholeGrid.Row, i + 31)
            ' Pins the last boundary to the full depth vse, so the final line lands on the frame's
            ' bottom edge.
            If i = LskvTable(BoreholeForm.BoreholeGrid.Row, 1) Then
                summa1 = vse
            End If
            Graf.DrawLine(_graphPen, CInt((s - i_w) / 2), CInt(((t - i_h) / 2) + summa1 * ni), CInt(((s - i_w) / 2) + i_w), CInt(((t - i_h) / 2) + summa1 * ni))
            BoreholeForm.SoilGrid.Col = 1
            BoreholeForm.SoilGrid.Row = LskvTable(BoreholeForm.BoreholeGrid.Row, i + 1)
            ' The soil name sits just right of the frame, 10 px above the boundary it labels.
            Graf.DrawString(" " + BoreholeForm.SoilGrid.Text, Font2, Brushes.Black, ((s - i_w) / 2) + i_w, ((t - i_h) / 2) + summa1 * ni - 10)
        Next i
        _graphPen.Width = 1
        osadka = 0
        BoreholeForm.BoreholeGrid.Col = 1
        ' Column 1 is the elevation at the top of the borehole and seeds the running layer-top
        ' elevation. Columns 2 and 3 are the levels tested against each layer top below.
        zsvaj_trak = Val(BoreholeForm.BoreholeGrid.Text)
        BoreholeForm.BoreholeGrid.Col = 2
        zsvaj = Val(BoreholeForm.BoreholeGrid.Text)
        BoreholeForm.BoreholeGrid.Col = 3
        osadka = Val(BoreholeForm.BoreholeGrid.Text)
        summa1 = 0
        ' Walks the layer tops from the surface down. Each top gets a tick and its elevation:
        ' absolute with Option3, or minus BoreholeForm.Text1 with Option5.
        For i = 1 To LskvTable(BoreholeForm.BoreholeGrid.Row, 1)
            ' A 10 px tick at the left edge marks each layer top; the elevation text is drawn at
            ' x=23.
            Graf.DrawLine(_graphPen, 0, CInt(((t - i_h) / 2) + summa1 * ni), 10, CInt(((t - i_h) / 2) + summa1 * ni))
            If Option3.Checked = True Then
                Graf.DrawString(Format(zsvaj_trak, "0.0##"), Font2, Brushes.Black, 23, ((t - i_h) / 2) + summa1 * ni - 10)
            End If
            If Option5.Checked = True Then
                Graf.DrawString(Format(zsvaj_trak - Val(BoreholeForm.Text1.Text), "0.0##"), Font2, Brushes.Black, 23, ((t - i_h) / 2) + summa1 * ni - 10)
            End If
            ' A level is marked only where it matches a layer top within 0.001 and BoreholeForm.Check4
            ' is ticked. A level inside a layer or at the bottom gets no mark.
            If Math.Abs(zsvaj - zsvaj_trak) < 0.001 And BoreholeForm.Check4.CheckState = CheckState.Checked Then Graf.DrawString("УГВ", Font2, Brushes.Black, 0, ((t - i_h) / 2) + summa1 * ni - 10)
            If Math.Abs(osadka - zsvaj_trak) < 0.001 And BoreholeForm.Check4.CheckState = CheckState.Checked Then Graf.DrawString("ВУ", Font2, Brushes.Black, 0, ((t - i_h) / 2) + summa1 * ni - 10)
            summa1 = summa1 + LskvTable(BoreholeForm.BoreholeGrid.Row, i + 31)
            ' Steps down to the next layer top. For example, 150.0 minus a thickness of 2500 gives
            ' 147.5.
            zsvaj_trak = zsvaj_trak - (LskvTable(BoreholeForm.BoreholeGrid.Row, i + 31) / 1000)
        Next i
        summa1 = 0
        son_sum = 0
        _graphPen.Width = 1
        ' Fourth pass: fills each layer between son_sum (its top) and summa1 (its bottom) with the
        ' pattern chosen by its hatch code.
        For i = 1 To LskvTable(BoreholeForm.BoreholeGrid.Row, 1)
            summa1 = summa1 + LskvTable(BoreholeForm.BoreholeGrid.Row, i + 31)
            If i = LskvTable(BoreholeForm.BoreholeGrid.Row, 1) Then
                summa1 = vse
            End If
            ' SoilGrid column 9 is the hatch code. Columns 8, 21 and 23-25 set the colour.
            BoreholeForm.SoilGrid.Col = 9
            BoreholeForm.SoilGrid.Row = LskvTable(BoreholeForm.BoreholeGrid.Row, i + 1)
            ngr = Val(BoreholeForm.SoilGrid.Text)
            ' The colour checks run in order, so a later match overrides an earlier one. Columns
            ' 23 to 25 beat column 21, and column 21 beats column 8.
            BoreholeForm.SoilGrid.Col = 8
            If BoreholeForm.SoilGrid.Text = "Да" Then
                _fillBrush.Color = Color.Red
                DiagramPicture.ForeColor = Color.MediumOrchid
                _graphPen.Color = Color.Red
            End If
            BoreholeForm.SoilGrid.Col = 21
            If BoreholeForm.SoilGrid.Text <> "Нет" Then
                DiagramPicture.ForeColor = Color.Cyan
                _fillBrush.Color = Color.Cyan
                _graphPen.Color = Color.Cyan
            End If
            BoreholeForm.SoilGrid.Col = 23
            If Val(BoreholeForm.SoilGrid.Text) > 0 Then
                DiagramPicture.ForeColor = Color.Orange
                _fillBrush.Color = Color.SpringGreen
                _graphPen.Color = Color.SpringGreen
            End If
            BoreholeForm.SoilGrid.Col = 24
            If Val(BoreholeForm.SoilGrid.Text) > 0 Then
                DiagramPicture.ForeColor = Color.Orange
                _fillBrush.Color = Color.SpringGreen
                _graphPen.Color = Color.SpringGreen
            End If
            BoreholeForm.SoilGrid.Col = 25
            If Val(BoreholeForm.SoilGrid.Text) > 0 Then
                DiagramPicture.ForeColor = Color.Orange
                _fillBrush.Color = Color.SpringGreen
                _graphPen.Color = Color.SpringGreen
            End If
            ' Codes 1 and 9 draw rows of three small squares at 1/6, 1/2 and 5/6 of the width.
            ' Rows are every 300 thickness units, from 25 below the layer top to no closer than 15
            ' to its bottom. A layer from 1000 to 2000 gets rows at 1025, 1325, 1625 and 1925. A
            ' layer too thin for these margins gets no rows.
            If ngr = 1 Then
                For prid = son_sum + 25 To summa1 - 15 Step 300
                    Graf.DrawRectangle(_graphPen, CInt(((s - i_w) / 2) + (i_w / 6)), CInt(((t - i_h) / 2) + prid * ni) + 2, 5, 5)
                    Graf.DrawRectangle(_graphPen, CInt(((s - i_w) / 2) + (i_w / 2) - 2), CInt(((t - i_h) / 2) + prid * ni) + 2, 4, 5)
                    Graf.DrawRectangle(_graphPen, CInt(((s - i_w) / 2) + i_w - (i_w / 6) - 5), CInt(((t - i_h) / 2) + prid * ni) + 2, 5, 5)
                Next prid
            End If
            ' Code 2 uses circles and stops 250 above the layer bottom, so it leaves a wider gap
            ' at the lower edge.
            If ngr = 2 Then
                For prid = son_sum + 25 To summa1 - 250 Step 300
                    Graf.DrawEllipse(_graphPen, CInt(((s - i_w) / 2) + (i_w / 6)), CInt(((t - i_h) / 2) + prid * ni) + 2, 4, 4)
                    Graf.DrawEllipse(_graphPen, CInt(((s - i_w) / 2) + (i_w / 2) - 2), CInt(((t - i_h) / 2) + prid * ni) + 2, 4, 4)
                    Graf.DrawEllipse(_graphPen, CInt(((s - i_w) / 2) + i_w - (i_w / 6) - 5), CInt(((t - i_h) / 2) + prid * ni + 2), 4, 4)
                Next prid
            End If
            ' Codes 3 and 4 draw tiny dots with only 5-unit margins at the top and bottom.
            If ngr = 3 Or ngr = 4 Then
                For prid = son_sum + 5 To summa1 - 5 Step 300
                    Graf.DrawEllipse(_graphPen, CInt(((s - i_w) / 2) + (i_w / 6)), CInt(((t - i_h) / 2) + prid * ni) + 4, 2, 2)
                    Graf.DrawEllipse(_graphPen, CInt(((s - i_w) / 2) + (i_w / 2) - 1), CInt(((t - i_h) / 2) + prid * ni) + 4, 2, 2)
                    Graf.DrawEllipse(_graphPen, CInt(((s - i_w) / 2) + i_w - (i_w / 6) - 2), CInt(((t - i_h) / 2) + prid * ni) + 4, 2, 2)
                Next prid
            End If
            If ngr = 5 Or ngr = 10 Then
                ' Hatched codes fill with the layer's current pen colour on white, then outline
                ' the layer at width 2. The width then goes back to 1 for the next layer.
                Dim habrush5 As New Drawing2D.HatchBrush(Drawing2D.HatchStyle.Vertical, _graphPen.Color, Color.White)
                Graf.FillRectangle(habrush5, CInt((s - i_w) / 2), CInt(((t - i_h) / 2) + son_sum * ni), i_w, (summa1 - son_sum) * ni)
                habrush5.Dispose()
                _graphPen.Width = 2
                Graf.DrawRectangle(_graphPen, CInt((s - i_w) / 2), CInt(((t - i_h) / 2) + son_sum * ni), i_w, (summa1 - son_sum) * ni)
                _graphPen.Width = 1
            End If
            If ngr = 6 Or ngr = 13 Or ngr = 14 Then
                Dim habrush7 As New Drawing2D.HatchBrush(Drawing2D.HatchStyle.DarkUpwardDiagonal, _graphPen.Color, Color.White)
                Graf.FillRectangle(habrush7, CInt((s - i_w) / 2), CInt(((t - i_h) / 2) + son_sum * ni), i_w, (summa1 - son_sum) * ni)
                habrush7.Dispose()
                _graphPen.Width = 2
                Graf.DrawRectangle(_graphPen, CInt((s - i_w) / 2), CInt(((t - i_h) / 2) + son_sum * ni), i_w, (summa1 - son_sum) * ni)
                _graphPen.Width = 1
            End If
            If ngr = 7 Or ngr = 11 Or ngr = 12 Then
                Dim habrush7 As New Drawing2D.HatchBrush(Drawing2D.HatchStyle.DarkHorizontal, _graphPen.Color, Color.White)
                Graf.FillRectangle(habrush7, CInt((s - i_w) / 2), CInt(((t - i_h) / 2) + son_sum * ni), i_w, (summa1 - son_sum) * ni)
                habrush7.Dispose()
                _graphPen.Width = 2
                Graf.DrawRectangle(_graphPen, CInt((s - i_w) / 2), CInt(((t - i_h) / 2) + son_sum * ni), i_w, (summa1 - son_sum) * ni)
                _graphPen.Width = 1
            End If
            ' Codes 8 and 15 fill solid with a fixed OLE colour instead of a hatch, and overwrite
            ' any _fillBrush colour set above.
            If ngr = 8 Then
                _fillBrush.Color = ColorTranslator.FromOle(14737632)
                Graf.FillRectangle(_fillBrush, CInt((s - i_w) / 2), CInt(((t - i_h) / 2) + son_sum * ni), i_w, (summa1 - son_sum) * ni)
                _graphPen.Width = 2
                Graf.DrawRectangle(_graphPen, CInt((s - i_w) / 2), CInt(((t - i_h) / 2) + son_sum * ni), i_w, (summa1 - son_sum) * ni)
                _graphPen.Width = 1
            End If
            If ngr = 9 Then
                ' Code 9 draws its squares in fuchsia whatever colour was chosen above.
                _graphPen.Color = Color.Fuchsia
                For prid = son_sum + 25 To summa1 - 15 Step 300
                    Graf.DrawRectangle(_graphPen, CInt(((s - i_w) / 2) + (i_w / 6)), CInt(((t - i_h) / 2) + prid * ni) + 2, 5, 5)
                    Graf.DrawRectangle(_graphPen, CInt(((s - i_w) / 2) + (i_w / 2) - 2), CInt(((t - i_h) / 2) + prid * ni) + 2, 4, 5)
                    Graf.DrawRectangle(_graphPen, CInt(((s - i_w) / 2) + i_w - (i_w / 6) - 5), CInt(((t - i_h) / 2) + prid * ni) + 2, 5, 5)
                Next prid
                _graphPen.Color = Color.Black
            End If
            If ngr = 15 Then
                _fillBrush.Color = ColorTranslator.FromOle(524024)
                Graf.FillRectangle(_fillBrush, CInt((s - i_w) / 2), CInt(((t - i_h) / 2) + son_sum * ni), i_w, (summa1 - son_sum) * ni)
                _graphPen.Width = 2
                Graf.DrawRectangle(_graphPen, CInt((s - i_w) / 2), CInt(((t - i_h) / 2) + son_sum * ni), i_w, (summa1 - son_sum) * ni)
                _graphPen.Width = 1
            End If
            ' Resets the colours so the next layer starts from black, and makes this layer's
            ' bottom the next layer's top.
            DiagramPicture.ForeColor = Color.Black
            _graphPen.Color = Color.Black
            son_sum = summa1
        Next i
        If Check2.CheckState = 1 Then
            Dim d_sla, op_sla As Single
            op_sla = 0
            ' priss fills _hrText and _designLoad from Text2(10); without this call the values
            ' below would come from an earlier parse.
            priss()
            prid = Val(_hrText)
            ht = Val(Text2(48).Text)
            BoreholeForm.BoreholeGrid.Col = 1
            ' BoreholeGrid.Col stays 1 through the rest of this block, so the labels below work
            ' from this same top elevation.
            d_sla = Val(BoreholeForm.BoreholeGrid.Text)
            osadka = _designLoad
            ' Converts levels to thickness units below the top, the same scale as the layers. With
            ' top 150.0, Text1 148.0, ht 0.5, hr 1.0 and _designLoad 6, the foot level is 147.5,
            ' so prid=2500. The bottom level is 141.5, so osadka=8500.
            osadka = (Val(BoreholeForm.Text1.Text) + ht - prid - osadka)
            osadka = 1000 * (d_sla - osadka)
            prid = (Val(BoreholeForm.Text1.Text) + ht - prid)
            prid = 1000 * (d_sla - prid)
            summa1 = 0
            ' The dash style carries over into both level lines. DrawPile sets Solid again at its
            ' start, so it does not reach the next draw's outlines.
            _graphPen.DashStyle = Drawing2D.DashStyle.Dash
            If prid >= 0 Then
                Graf.DrawLine(_graphPen, 0, CInt(((t - i_h) / 2) + prid * ni), s, CInt(((t - i_h) / 2) + prid * ni))
                If Option3.Checked = True Then
                    ' The label turns the offset back into an elevation (top minus prid/1000),
                    ' shifted by Text1 when Option5 is selected.
                    Graf.DrawString("Подошва                  " + Format(Val(BoreholeForm.BoreholeGrid.Text) - (prid / 1000), "0.0##"), Font2, Brushes.Black, 10, CInt(((t - i_h) / 2) + prid * ni) - 10)
                End If
                If Option5.Checked = True Then
                    Graf.DrawString("Подошва                  " + Format(Val(BoreholeForm.BoreholeGrid.Text) - (prid / 1000) - Val(BoreholeForm.Text1.Text), "0.0##"), Font2, Brushes.Black, 10, CInt(((t - i_h) / 2) + prid * ni) - 10)
                End If
            End If
            ' A foot above the borehole top would fall outside the frame, so its line is pinned at
            ' y=20 and its label at the top edge.
            If prid < 0 Then
                Graf.DrawLine(_graphPen, 0, 20, s, 20)
                If Option3.Checked = True Then
                    Graf.DrawString("Подошва                  " + Format(Val(BoreholeForm.BoreholeGrid.Text) - (prid / 1000), "0.0##"), Font2, Brushes.Black, 10, 0)
                End If
                If Option5.Checked = True Then
                    Graf.DrawString("Подошва                  " + Format(Val(BoreholeForm.BoreholeGrid.Text) - (prid / 1000) - Val(BoreholeForm.Text1.Text), "0.0##"), Font2, Brushes.Black, 10, 0)
                End If

            End If
            ' The pile-bottom line has no such clamp and is always drawn at its computed depth.
            Graf.DrawLine(_graphPen, 0, CInt(((t - i_h) / 2) + osadka * ni), s, CInt(((t - i_h) / 2) + osadka * ni))

            If Option3.Checked = True Then
                Graf.DrawString("Низ сваи                 " + Format(Val(BoreholeForm.BoreholeGrid.Text) - (osadka / 1000), "0.0##"), Font2, Brushes.Black, 10, CInt(((t - i_h) / 2) + osadka * ni) - 10)
            End If
            If Option5.Checked = True Then
                Graf.DrawString("Низ сваи                 " + Format(Val(BoreholeForm.BoreholeGrid.Text) - (osadka / 1000) - Val(BoreholeForm.Text1.Text), "0.0##"), Font2, Brushes.Black, 10, CInt(((t - i_h) / 2) + osadka * ni) - 10)
            End If
        End If

        ' Puts back both grids' cursor positions saved at the start, so callers see their
        ' selection unchanged.
        BoreholeForm.SoilGrid.Row = i_r1
        BoreholeForm.SoilGrid.Col = i_r2
        BoreholeForm.BoreholeGrid.Row = i_x
        BoreholeForm.BoreholeGrid.Col = i_y

        ' DiagramPicture only gets Module2.BackgroundImage after a full draw. The last-row exit
        ' and the error path skip this step.
        DiagramPicture.Image = Module2.BackgroundImage
        Exit Sub

ox:
99:
        ' Style 16 shows the critical-stop icon. Closing the form ends all further work on it.
        MsgBox("Ошибка отрисовки скважины.", 16, "Ошибка")
        Me.Close()
    End Sub
    ''' <summary>
    ''' Splits Text2(10) on "/" into three fields. The first goes to _hrText, the second to
    ''' _pileTypeText, and the third, through Val, to _designLoad. For example, "1.0/A/6" gives
    ''' "1.0", "A" and 6. Characters after a third "/" are dropped, and fields that are missing are
    ''' left empty.
    ''' </summary>
    Private Sub priss()
        Dim bukv As String
        Dim j1 As Short
        Dim pr As Short
        Dim shr As String = ""
        Dim szr As String
        Dim n_sdl As String
        szr = ""
        n_sdl = ""
        pr = 1
        For j1 = 1 To Len(Text2(10).Text)
            bukv = (Mid(Text2(10).Text, j1, 1))
            ' pr counts the separators seen so far, which picks the field the next character
            ' joins.
            If bukv = "/" Then
                pr = pr + 1
            Else
                If pr = 1 Then shr = shr + bukv
                If pr = 2 Then szr = szr + bukv
                If pr = 3 Then n_sdl = n_sdl + bukv
            End If
        Next j1
        _hrText = shr
        _pileTypeText = szr
        _designLoad = Val(n_sdl)
    End Sub
    ''' <summary>
    ''' Fills HelpTextBox with load descriptions for inputs 8, 9, 11 to 15 and 35; entering any
    ''' other Text2 box leaves the help text as it is.
    ''' </summary>
    Private Sub Text2_Enter(eventSender As Object, eventArgs As EventArgs) Handles Text2.Enter
        Dim index As Short = Text2.GetIndex(eventSender)

        If index = 8 Or index = 9 Or index = 11 Or index = 12 Or index = 13 Or index = 14 Or index = 15 Or index = 35 Then
            ' The two texts differ in where the moments are taken and what the live-load moment is
            ' called. With AltHelpMenuItem checked, it is the conditional fixity depth L1'
            ' (formula 7.1) and M1,eq. Otherwise it is the pile-toe level and Mt,eq.
            If AltHelpMenuItem.Checked = True Then
                HelpTextBox.Text = "Q,eq и M,eq - одновременно действующие расчетные значения соответственно горизонтальной силы и изгибающего момента, приложенных к свае в уровне подошвы ростверка при особом сочетании нагрузок с учетом сейсмических воздействий." & vbNewLine
                HelpTextBox.Text = HelpTextBox.Text & "Mc,eq - Момент от всех внешних постоянных нагрузок при особом сочетании в сечении фундамента на уровне условной заделки на глубине L1' по формуле 7.1." & vbNewLine & vbNewLine
                HelpTextBox.Text = HelpTextBox.Text & "M1,eq - Момент от всех внешних временных нагрузок при особом сочетании в сечении фундамента на уровне условной заделки на глубине L1' по формуле 7.1." & vbNewLine & vbNewLine
                HelpTextBox.Text = HelpTextBox.Text & "Q,eq, M,eq, Mс,eq и  M1,eq - используется при расчете несущей способности при сейсмике и устойчивости основания." & vbNewLine
                HelpTextBox.Text = HelpTextBox.Text & "Q,M,Mc и M1 - тоже, только при обычном сочетании. Используется только для расчета устойчивости основания." & vbNewLine & vbNewLine
                HelpTextBox.Text = HelpTextBox.Text & "При включенной настройке выполнения расчета по несущей способности сваи по грунту и устойчивости основания при расчете свайного куста значения нагрузок принимаются автоматически при расчете свайного куста." & vbNewLine & vbNewLine
            Else
                HelpTextBox.Text = "Q,eq и M,eq - одновременно действующие расчетные значения соответственно горизонтальной силы и изгибающего момента, приложенных к свае в уровне подошвы ростверка при особом сочетании нагрузок с учетом сейсмических воздействий." & vbNewLine
                HelpTextBox.Text = HelpTextBox.Text & "Mc,eq - Момент от всех внешних постоянных нагрузок при особом сочетании в сечении фундамента на уровне нижних концов свай." & vbNewLine & vbNewLine
                HelpTextBox.Text = HelpTextBox.Text & "Mt,eq - Момент от всех внешних временных нагрузок при особом сочетании в сечении фундамента на уровне нижних концов свай." & vbNewLine & vbNewLine
                HelpTextBox.Text = HelpTextBox.Text & "Q,eq, M,eq, Mс,eq и  Mt,eq - используется при расчете несущей способности при сейсмике и устойчивости основания." & vbNewLine
                HelpTextBox.Text = HelpTextBox.Text & "Q,M,Mc и Mt - тоже, только при обычном сочетании. Используется только для расчета устойчивости основания." & vbNewLine & vbNewLine
                HelpTextBox.Text = HelpTextBox.Text & "При включенной настройке выполнения расчета по несущей способности сваи по грунту и устойчивости основания при расчете свайного куста значения нагрузок принимаются автоматически при расчете свайного куста." & vbNewLine & vbNewLine
            End If
        End If
    End Sub
    ''' <summary>
    ''' Any key typed into Text2(4), Text2(2) or Text2(16) unticks Check3, Check1 or Check5. This
    ''' includes keys that do not change the text.
    ''' </summary>
    Private Sub Text2_KeyPress(eventSender As Object, eventArgs As KeyPressEventArgs) Handles Text2.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        Dim index As Short = Text2.GetIndex(eventSender)
        If index = 4 Then Check3.CheckState = System.Windows.Forms.CheckState.Unchecked
        If index = 2 Then Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
        If index = 16 Then Check5.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' The key goes through unchanged. Only a zero character is marked handled, which stops it.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Loads a preset for list positions 2 to 16 into Text2(32), then scales it. Position 1 has no
    ''' case, so the value already in Text2(32) is scaled again.
    ''' </summary>
    Private Sub ApplyPressureSelection()
        Select Case Combo11.SelectedIndex + 1
            Case 2
                Text2(32).Text = "950000"
            Case 3
                Text2(32).Text = "1300000"
            Case 4
                Text2(32).Text = "1600000"
            Case 5
                Text2(32).Text = "1900000"
            Case 6
                Text2(32).Text = "2150000"
            Case 7
                Text2(32).Text = "2400000"
            Case 8
                Text2(32).Text = "2750000"
            Case 9
                Text2(32).Text = "3000000"
            Case 10
                Text2(32).Text = "3250000"
            Case 11
                Text2(32).Text = "3450000"
            Case 12
                Text2(32).Text = "3600000"
            Case 13
                Text2(32).Text = "3700000"
            Case 14
                Text2(32).Text = "3800000"
            Case 15
                Text2(32).Text = "3900000"
            Case 16
                Text2(32).Text = "3950000"
        End Select
        ' Multiplies by the fixed factor and rounds to a whole number. 950000 becomes 968730.
        Text2(32).Text = Format(Val(Text2(32).Text) * 1.0197162129779285, "0")
    End Sub
End Class
