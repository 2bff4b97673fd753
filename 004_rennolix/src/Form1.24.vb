' RefreshDisplay recomputes the status panel for the current PileGrid row by sorting groups of
' ratio values into three bands: light green for 0.9 or less, yellow between 0.9 and 1, and red
' above 1 or for error markers such as -1. For each zone it fills or outlines rectangles on
' Graf20, colours and fills labels, and stores the zone colour as an OLE value in likisp for that
' row. The zones share FillBrush, and its colour raises the first cell of the row. That cell
' starts light green and can only move to yellow or red, and red is never cleared. The method then
' sets Command43 from the info flags and colours column 1 by comparing values from BoreholeForm.
' Last, it writes the final state digit into character 70 of sros(row, 93). Every PileGrid.Col
' change is wrapped by setting Ms1ChangeIndex to 1 and back to 0.
Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Paired with QaXValue: the larger of the two is shown as "Qa", and a QValue above 1 with both
    ''' at 0 turns the first zone red.
    ''' </summary>
    Dim QaYValue As Single

    ''' <summary>
    ''' Hidden, violet, yellow or red depending on the info flags checked near the end of
    ''' RefreshDisplay.
    ''' </summary>
    Public WithEvents Command43 As Button

    ''' <summary>
    ''' Its text is looked up in column 0 of BoreholeGrid to colour column 1 of the current PileGrid
    ''' row; a negative SelectedIndex skips the lookup.
    ''' </summary>
    Public WithEvents Combo9 As ComboBox

    Private Sub RefreshDisplay()
        '////////Сбор информации по строке таблицы промера, ее реализация

        If iarm_sva <> 0 Then Exit Sub 'в архиве ничего не будем делать

        ' Each column switch in this method is wrapped by setting Ms1ChangeIndex to 1 and back to
        ' 0; keep that pattern when adding one.
        Ms1ChangeIndex = 1
        PileGrid.Col = 0
        PileGrid.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFC0)
        Ms1ChangeIndex = 0

        FillBrush.Color = System.Drawing.ColorTranslator.FromOle(&HC0FFC0)
        proc_os()  'отображение засечек ОС

        OutlinePen.Color = Color.Black
        PlotBox.Visible = (True)

        Graf20.Clear(System.Drawing.ColorTranslator.FromOle(RGB(224, 224, 224)))

        Label43.Visible = (False)
        Label44.Visible = (False)
        Label45.Visible = (False)


        SysText9 = SysText8

        ' Bands for KRatio: 1.05 gives red, 0.95 gives yellow and 0.9 gives green; a negative
        ' KRatio or a different Combo14 index shows "K:---" on white.
        If Me.Combo14.SelectedIndex = 5 And KRatio >= 0 Then 'Коллектор
            If KRatio > 1 Then
                TextBox1.BackColor = Color.Red
            ElseIf KRatio <= 0.9 Then
                TextBox1.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF80)
            Else
                TextBox1.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF)
            End If
            TextBox1.Text = "K:" & Format(KRatio, "0.0#")
        Else
            TextBox1.BackColor = Color.White
            TextBox1.Text = "K:---"
        End If


        ' Reset first so a value of -1 keeps the neutral colour below instead of an old one; any
        ' negative value shows "-" as text.
        _Text71_0.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
        _Text71_1.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
        _Text71_8.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
        _Text71_9.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
        If nkia_2b >= 0 Then
            _Text71_0.Text = "Yпд: " & Format(nkia_2b, "0.0#")
        Else
            _Text71_0.Text = "Yпд: -"
        End If
        If nkia_1b >= 0 Then
            _Text71_1.Text = "Yпп: " & Format(nkia_1b, "0.0#")
        Else
            _Text71_1.Text = "Yпп: -"
        End If
        If nkia_1a >= 0 Then
            _Text71_8.Text = "Xпп: " & Format(nkia_1a, "0.0#")
        Else
            _Text71_8.Text = "Xпп: -"
        End If
        If nkia_2a >= 0 Then
            _Text71_9.Text = "Xпд: " & Format(nkia_2a, "0.0#")
        Else
            _Text71_9.Text = "Xпд: -"
        End If

        ' Same three bands as KRatio, but only -1 is treated as missing, so the background is set
        ' for every other value.
        If nkia_1a <> -1 Then
            If nkia_1a > 1 Then
                _Text71_8.BackColor = Color.Red
            ElseIf nkia_1a <= 0.9 Then
                _Text71_8.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF80)
            Else
                _Text71_8.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF)
            End If
        End If
        If nkia_2a <> -1 Then
            If nkia_2a > 1 Then
                _Text71_9.BackColor = Color.Red
            ElseIf nkia_2a <= 0.9 Then
                _Text71_9.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF80)
            Else
                _Text71_9.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF)
            End If
        End If
        If nkia_2b <> -1 Then
            If nkia_2b > 1 Then
                _Text71_0.BackColor = Color.Red
            ElseIf nkia_2b <= 0.9 Then
                _Text71_0.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF80)
            Else
                _Text71_0.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF)
            End If
        End If
        If nkia_1b <> -1 Then
            If nkia_1b > 1 Then
                _Text71_1.BackColor = Color.Red
            ElseIf nkia_1b <= 0.9 Then
                _Text71_1.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF80)
            Else
                _Text71_1.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF)
            End If
        End If

        Dim j9 As Short

        Dim tek_info, tek_info1, tek_info2 As String
        Dim m_sch_o, k As Single

        '9m промежуток
        '///////Заполнение
        If iproc < 2 Then
            ' For iproc below 2 the zone is drawn as an outline only (k = 1), its likisp entry is
            ' grey &HE0E0E0 and its label is hidden.
            k = 1 : likisp(PileGrid.Row, 2) = &HE0E0E0 : Me.Label45.Visible = (False)
        Else
            k = 0

            ' The check starts at yellow, turns green only if every value is 0.9 or less, and the
            ' red test runs last so red wins. Example: QValue 1.2 with QaX 0.4 and QaY 0.7 can
            ' still be green, but QaX = QaY = 0 makes it red.
            FillBrush.Color = System.Drawing.ColorTranslator.FromOle(&HFFFF)
            If nkiom <= 0.9 And _
            (QValue <= 0.9 Or (QValue > 1 And (QaXValue <= 0.9 And QaYValue <= 0.9))) And _
            nkion <= 0.9 And nkios <= 0.9 And qkitro <= 0.9 And qkitro1 <= 0.9 Then
                FillBrush.Color = System.Drawing.ColorTranslator.FromOle(&H80FF80)
            End If

            If nkiom > 1 Or (QValue > 1 And ((QaXValue = 0 And QaYValue = 0))) Or _
            (QValue > 1 And ((QaXValue > 1 Or QaYValue > 1))) Or nkion > 1 _
            Or nkion < 0 Or nkios > 1 Or qkitro > 1 Or qkitro1 > 1 Or qkitro < 0 Or qkitro1 < 0 Or _
            nkiom < 0 Or QaXValue < 0 Or QaYValue < 0 Then FillBrush.Color = Color.Red
            ' likisp is only written when the grid has more than one row.
            If PileGrid.Rows > 1 Then
                likisp(PileGrid.Row, 2) = System.Drawing.ColorTranslator.ToOle(FillBrush.Color)
            End If

        End If
        If k = 0 Then Graf20.FillRectangle(FillBrush, 68, 5, 50, 115)
        Graf20.DrawRectangle(OutlinePen, 68, 5, 50, 115)
        If k = 0 Then
            Label45.BackColor = FillBrush.Color
        Else
            Label45.BackColor = PlotBox.BackColor
        End If
        ' The zone can raise the first cell to red, or to yellow only if it is not already red.
        If FillBrush.Color = Color.Red Then PileGrid.CellBackColor = Color.Red
        If FillBrush.Color = System.Drawing.ColorTranslator.FromOle(&HFFFF) And PileGrid.CellBackColor <> Color.Red Then PileGrid.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF)


        If iproc < 2 Then
            k = 1 : likisp(PileGrid.Row, 1) = &HE0E0E0 : Me.Label44.Visible = (False)
        Else
            k = 0

            FillBrush.Color = System.Drawing.ColorTranslator.FromOle(&HFFFF)
            ' A value of -1 in MLeftValue, TpLeftValue or TkLeftValue forces red even though -1
            ' would pass the green test.
            If MLeftValue <= 0.9 And QLeftValue <= 0.9 And nkipp <= 0.9 And nkipps <= 0.9 And nkipma <= 0.9 _
            And TpLeftValue <= 0.9 And TkLeftValue <= 0.9 Then FillBrush.Color = System.Drawing.ColorTranslator.FromOle(&H80FF80)

            If MLeftValue > 1 Or QLeftValue > 1 Or nkipp > 1 Or nkipps > 1 Or nkipma > 1 Or TpLeftValue > 1 Or TkLeftValue > 1 Or TpLeftValue = -1 Or TkLeftValue = -1 _
            Or MLeftValue = -1 Then FillBrush.Color = Color.Red
            If PileGrid.Rows > 1 Then
                likisp(PileGrid.Row, 1) = System.Drawing.ColorTranslator.ToOle(FillBrush.Color)
            End If

        End If
        If k = 0 Then Graf20.FillRectangle(FillBrush, 5, 80, 174, 40)
        Graf20.DrawRectangle(OutlinePen, 5, 80, 174, 40)
        If k = 0 Then
            Me.Label44.BackColor = FillBrush.Color
        Else
            Label44.BackColor = PlotBox.BackColor
        End If
        If FillBrush.Color = Color.Red Then PileGrid.CellBackColor = Color.Red
        If FillBrush.Color = System.Drawing.ColorTranslator.FromOle(&HFFFF) And PileGrid.CellBackColor <> Color.Red Then PileGrid.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF)


        ' For iproc 0 or 1 both label texts are skipped; those labels were already hidden above.
        If iproc <= 1 Then GoTo 120

        Me.Label45.Visible = (True)

        ' Full detail only for iproc 3; other values show C and dashes.
        If iproc = 3 Then
            ' Above 1 the larger of QaX and QaY is shown, so QaX 0.4 and QaY 0.7 gives "Qa:0.70";
            ' if both are 0 it shows "Qa:!".
            If QValue > 1 Then
                m_sch_o = QaXValue
                If m_sch_o < QaYValue Then m_sch_o = QaYValue
                tek_info1 = "Qa:" & Format(m_sch_o, "0.00")

                If m_sch_o = 0 Then tek_info1 = "Qa:!"
            End If
            If QValue <= 1 Then
                m_sch_o = QValue
                tek_info1 = "Q:" & Format(m_sch_o, "0.00")
            End If

            ' A negative value is shown as " !" rather than as a number.
            If nkiom < 0 Then tek_info2 = " !" Else tek_info2 = Format(nkiom, "0.00")

            If nkion < 0 Then tek_info = " !" Else tek_info = Format(nkion, "0.00")

            ' If either qkitro value is -1, both Тп and Тк show the "Gs!" marker.
            If qkitro = -1 Or qkitro1 = -1 Then
                Label45.Text = "C:" & Format(nkios, "0.00") & Chr(13) & Chr(10) & "N:" & tek_info & Chr(13) & Chr(10) & tek_info1 & Chr(13) & Chr(10) & "As:" + tek_info2 & Chr(13) & Chr(10) & "Тп:Gs!" & Chr(13) & Chr(10) & "Тк:Gs!" & Chr(13) & Chr(10)
            Else
                Label45.Text = "C:" & Format(nkios, "0.00") & Chr(13) & Chr(10) & "N:" & tek_info & Chr(13) & Chr(10) & tek_info1 & Chr(13) & Chr(10) & "As:" + tek_info2 & Chr(13) & Chr(10) & "Тп:" & Format(qkitro, "0.00") & Chr(13) & Chr(10) & "Тк:" & Format(qkitro1, "0.00") & Chr(13) & Chr(10)
            End If

        Else
            Label45.Text = "C:" & Format(nkios, "0.00") & Chr(13) & Chr(10) & "N:" + "-" & Chr(13) & Chr(10) & "Q:" + "-" & Chr(13) & Chr(10) & "As:" + "-" & Chr(13) & Chr(10) & "Тп:" + "-" & Chr(13) & Chr(10) & "Тк:" + "-" & Chr(13) & Chr(10)
        End If
110:
        '8m промежуток
        Me.Label44.Visible = (True)
        If iproc = 3 Then
            ' Same rule for the left zone: -1 in either TpLeftValue or TkLeftValue shows "Gs!" for
            ' both.
            If TpLeftValue = -1 Or TkLeftValue = -1 Then
                Label44.Text = "Q:" & Format(QLeftValue, "0.00") & "  M:" & Format(MLeftValue, "0.00") & "  ПРо:" & Format(nkipp, "0.00") + Chr(13) + Chr(10) + "ПРс:" & Format(nkipps, "0.00") & "  А:" & Format(nkipma, "0.00") & " Тп:Gs!" + "  Тк:Gs!"
            Else
                Label44.Text = "Q:" & Format(QLeftValue, "0.00") & "  M:" & Format(MLeftValue, "0.00") & "  ПРо:" & Format(nkipp, "0.00") + Chr(13) + Chr(10) + "ПРс:" & Format(nkipps, "0.00") & "  А:" & Format(nkipma, "0.00") & " Тп:" & Format(TpLeftValue, "0.00") + "  Тк:" & Format(TkLeftValue, "0.00") + Chr(13) + Chr(10)
            End If

        Else
            Me.Label44.Text = "Q:" & Format(QLeftValue, "0.00") & "  M:" & "-" & "  ПРо:" & Format(nkipp, "0.00") + Chr(13) + Chr(10) + "ПРс:" & Format(nkipps, "0.00") & "  А:" & Format(nkipma, "0.00") & " Тп:" & "-" + "  Тк:" & "-" + Chr(13) + Chr(10)
        End If

120:
        'Состояние кнопки
        If info1 = 0 And NnZIndex = 0 And NnWIndex = 0 And info3 = 0 And info4 = 0 And info5 = 0 And info6 = 0 And info8 = 0 And info9 = 0 And info10 = 0 And info11 = 0 Then
            ' With every listed flag at zero the button is hidden, unless info7 is set, which
            ' shows it violet.
            Command43.Visible = (False)
            If info7 <> 0 Then
                Command43.Visible = (True)
                Command43.BackColor = Color.Violet
            End If

        Else
            ' Yellow is the default. The Command43.BackColor = Color.Red term in the test below
            ' keeps red set by NnZIndex, info3 or info10. Example: info1 = 17 turns red only when
            ' BoredPileItem is checked, and info1 = 23 alone stays yellow.
            Command43.BackColor = Color.Yellow
            If NnZIndex <> 0 Then Command43.BackColor = Color.Red 'журнал топографии
            If info3 <> 0 Then Command43.BackColor = Color.Red 'журнал реперных точек
            If info10 <> 0 Then Command43.BackColor = Color.Red 'журнал ошибок дигитайзера
            If (info1 >= 2 And info1 <= 15) Or (info1 >= 18 And info1 <= 22) _
            Or (info1 >= 26 And info1 <= 29) Or ((info1 = 16 Or info1 = 17) And BoredPileItem.Checked = True) Or info1 = 32 Or Command43.BackColor = Color.Red Then
                Command43.BackColor = Color.Red
            Else
                Command43.BackColor = Color.Yellow
            End If
            If Command43.BackColor <> Color.Red Then Command43.BackColor = Color.Yellow

            Command43.Visible = (True)

        End If

        '7-й промежуток, скорость звука
        If PileGrid.Rows > 1 Then
            ' Column 3 starts grey; the sound-speed check and the next section may replace it.
            likisp(PileGrid.Row, 3) = &HE0E0E0
        End If
        ' When all three values are -1 the zone is outlined only and Label58 is hidden.
        If UValue = -1 And nkifd = -1 And FduValue = -1 Then
            k = 1 : Me.Label58.Visible = (False)
        Else
            k = 0
            FillBrush.Color = System.Drawing.ColorTranslator.FromOle(&HFFFF)
            ' -1 counts as passing, and a checked FdMenuOne or FdMenuTwo makes its value ignored.
            ' Example: nkifd 1.3 gives green with FdMenuOne checked and red with it unchecked.
            If (UValue <= 0.9 Or UValue = -1) And (nkifd <= 0.9 Or nkifd = -1 Or FdMenuOne.Checked = True) And (FduValue <= 0.9 Or FduValue = -1 Or FdMenuTwo.Checked = True) Then FillBrush.Color = System.Drawing.ColorTranslator.FromOle(&H80FF80)

            If UValue > 1 Or (nkifd > 1 And FdMenuOne.Checked = False) Or (FduValue > 1 And FdMenuTwo.Checked = False) Then FillBrush.Color = Color.Red

            If PileGrid.Rows > 1 Then
                likisp(PileGrid.Row, 3) = System.Drawing.ColorTranslator.ToOle(FillBrush.Color)
                ' In this zone the first cell is only raised when the grid has more than one row.
                If FillBrush.Color = Color.Red Then PileGrid.CellBackColor = Color.Red
                If FillBrush.Color = System.Drawing.ColorTranslator.FromOle(&HFFFF) And PileGrid.CellBackColor <> Color.Red Then PileGrid.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF)

            End If

            Label58.Visible = (True)
            If UValue <> -1 Then
                Label58.Text = ("У:" & Format(UValue, "0.0#"))
            Else
                Label58.Text = ("У:-")
            End If
            If nkifd <> -1 Then
                Label58.Text = Label58.Text & (" Fd:" & Format(nkifd, "0.0#") & Chr(13) & Chr(10))
            Else
                Label58.Text = Label58.Text & (" Fd:-" & Chr(13) & Chr(10))
            End If
            If FduValue <> -1 Then

                Label58.Text = Label58.Text & (" Fdu:" & Format(FduValue, "0.0#"))
            Else
                Label58.Text = Label58.Text & (" Fdu:-")
            End If

        End If

        ' Two boxes are drawn with the same fill, one on each side.
        If k = 0 Then Graf20.FillRectangle(FillBrush, 20, 120, 35, 40)
        Graf20.DrawRectangle(OutlinePen, 20, 120, 35, 40)
        If k = 0 Then Graf20.FillRectangle(FillBrush, 130, 120, 35, 40)
        Graf20.DrawRectangle(OutlinePen, 130, 120, 35, 40)

        Label43.BackColor = PlotBox.BackColor
        Label58.BackColor = PlotBox.BackColor



        ' For iproc below 1 column 3 is set to grey here, replacing what the sound-speed section
        ' stored.
        If iproc < 1 Then
            likisp(PileGrid.Row, 3) = &HE0E0E0 : Me.Label43.Visible = (False)
        Else
            If iproc = 1 Then k = 0
            Me.Label43.Visible = (True)

            ' k is forced to 0, so in this branch the smaller inner rectangles are always filled.
            k = 0

            FillBrush.Color = System.Drawing.ColorTranslator.FromOle(&HFFFF)
            If nkirn <= 0.9 And QAltValue <= 0.9 And nkirm <= 0.9 And nkirr <= 0.9 Then FillBrush.Color = System.Drawing.ColorTranslator.FromOle(&H80FF80)

            If nkirn > 1 Or QAltValue > 1 Or nkirm > 1 Or nkirr > 1 Then FillBrush.Color = Color.Red

            If PileGrid.Rows > 1 Then
                ' The stored value becomes the worse of the two colours: grey takes the new
                ' colour, red always wins and yellow replaces only green. Example: stored green
                ' with new yellow gives yellow; stored red with new green stays red.
                If likisp(PileGrid.Row, 3) = &HE0E0E0 Then
                    likisp(PileGrid.Row, 3) = System.Drawing.ColorTranslator.ToOle(FillBrush.Color)
                Else
                    If FillBrush.Color = Color.Red Then
                        likisp(PileGrid.Row, 3) = System.Drawing.ColorTranslator.ToOle(FillBrush.Color)
                    Else
                        If FillBrush.Color = System.Drawing.ColorTranslator.FromOle(&HFFFF) And likisp(PileGrid.Row, 3) = &H80FF80 Then _
                            likisp(PileGrid.Row, 3) = System.Drawing.ColorTranslator.ToOle(FillBrush.Color)
                    End If
                End If
            End If

            Label43.Text = "R:" + Format(nkirn, "0.00") + " Q:" + Format(QAltValue, "0.00") + Chr(13) + Chr(10) + " N:" + Format(nkirr, "0.00") + " M:" + Format(nkirm, "0.00")

            If k = 0 Then Graf20.FillRectangle(FillBrush, 25, 120, 25, 35)
            Graf20.DrawRectangle(OutlinePen, 25, 120, 25, 35)
            If k = 0 Then Graf20.FillRectangle(FillBrush, 135, 120, 25, 35)
            Graf20.DrawRectangle(OutlinePen, 135, 120, 25, 35)

            If PileGrid.Rows > 1 Then
                If likisp(PileGrid.Row, 3) <> System.Drawing.ColorTranslator.ToOle(Color.Red) Then
                    For i3 As Short = 0 To 5
                        If sv_kfi_color(PileGrid.Row, i3) = Color.Red Then
                            likisp(PileGrid.Row, 3) = System.Drawing.ColorTranslator.ToOle(Color.Red) : FillBrush.Color = Color.Red : GoTo 121
                        End If
                    Next i3
                    For i3 As Short = 0 To 5
                        If sv_kfi_color(PileGrid.Row, i3) = System.Drawing.ColorTranslator.FromOle(&HFFFF) Then
                            likisp(PileGrid.Row, 3) = &HFFFF : FillBrush.Color = System.Drawing.ColorTranslator.FromOle(&HFFFF) : GoTo 121
                        End If
                    Next i3
                End If
            End If

121:
        End If
        ' FillBrush holds the colour from whichever section ran last, so the iproc < 1 branch
        ' reapplies the sound-speed result.
        If FillBrush.Color = Color.Red Then PileGrid.CellBackColor = Color.Red
        If FillBrush.Color = System.Drawing.ColorTranslator.FromOle(&HFFFF) And PileGrid.CellBackColor <> Color.Red Then PileGrid.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF)

130:
        PlotBox.Image = (P2Bitmap)

        Dim k4 As Short

        '////Получаем засечки Квн//////////////
        Ms1ChangeIndex = 1
        ' Column 1 is selected so the comparison below colours that cell.
        PileGrid.Col = 1
        Ms1ChangeIndex = 0
        ' With nothing selected in Combo9, the column 1 cell keeps its current colour.
        If Combo9.SelectedIndex < 0 Then
            GoTo 150
        Else
            Dim xm, ym As Short
            ' The loop moves the cursor of BoreholeGrid on the other form. Its row and column are saved
            ' here and restored after the loop.
            xm = My.Forms.BoreholeForm.BoreholeGrid.Row
            ym = My.Forms.BoreholeForm.BoreholeGrid.Col
            My.Forms.BoreholeForm.BoreholeGrid.Col = (0)
            ' Rows 1 to Rows-2 are scanned, which leaves out header row 0 and the last row.
            For k4 = 1 To My.Forms.BoreholeForm.BoreholeGrid.Rows - 2
                My.Forms.BoreholeForm.BoreholeGrid.Row = (k4)
                ' The first row whose column 0 text equals Combo9.Text decides the result; if no
                ' row matches, nothing is changed.
                If My.Forms.BoreholeForm.BoreholeGrid.Text = Combo9.Text Then
                    My.Forms.BoreholeForm.BoreholeGrid.Col = (1)
                    '110124
                    If Val(My.Forms.BoreholeForm.Text1.Text) + Val(Text2(48).Text) - Val(Text2(10).Text) - 0.00001 > Val(My.Forms.BoreholeForm.BoreholeGrid.Text) Then
                        ' White when Text1 + Text2(48) - Text2(10) is above the grid value. The
                        ' 0.00001 makes an exact tie light green: 10 + 2 - 3 = 9 against 9 gives
                        ' 8.99999, which is not above 9. Val reads non-numeric text as 0.
                        PileGrid.CellBackColor = System.Drawing.Color.White
                    Else
                        PileGrid.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFC0)
                    End If
                    Exit For
                End If

            Next k4
            My.Forms.BoreholeForm.BoreholeGrid.Row = (xm)
            My.Forms.BoreholeForm.BoreholeGrid.Col = (ym)
        End If

150:
        ' j9 counts the characters after position 70, so the string must hold at least 70
        ' characters. Example: length 100 gives j9 = 30, and Left 69 + digit + Right 30 rebuilds
        ' 100 characters with character 70 replaced.
        j9 = Len(sros(PileGrid.Row, 93)) - 70

        Ms1ChangeIndex = 1
        ' Back to column 0 to read the final colour built up by the sections above.
        PileGrid.Col = 0
        Ms1ChangeIndex = 0

        ' Light green is stored as 0, red as 1 and yellow as 2; any other colour leaves the string
        ' unchanged.
        If PileGrid.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFC0) Then sros(PileGrid.Row, 93) = Strings.Left(sros(PileGrid.Row, 93), 69) + "0" + Strings.Right(sros(PileGrid.Row, 93), j9)
        If PileGrid.CellBackColor = Color.Red Then sros(PileGrid.Row, 93) = Strings.Left(sros(PileGrid.Row, 93), 69) + "1" + Strings.Right(sros(PileGrid.Row, 93), j9)
        If PileGrid.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF) Then sros(PileGrid.Row, 93) = Strings.Left(sros(PileGrid.Row, 93), 69) + "2" + Strings.Right(sros(PileGrid.Row, 93), j9)


        Ms1ChangeIndex = 1
        ' Column 1 is left selected when the method ends.
        PileGrid.Col = 1
        Ms1ChangeIndex = 0
    End Sub

End Class
