' Runs the pile bearing-capacity calculation for the Command1 button. It checks the chosen
' standard and frozen-ground settings, then reads the layer grid Form1.MS7 and the borehole data.
' It splits the embedded length into pieces to sum side friction, finds the tip resistance, and
' writes Fd, Fd,eq, Fdu and Fdu,eq into Text2 boxes. Next it derives K, Ae and L1 and computes hd;
' the first time hd is positive, everything reruns from L0 with friction above hd left out. Last
' it evaluates Mz and Qz down the pile, draws four diagrams and shows ReportText. info holds the
' outcome code, and a nonzero irasfd suppresses message boxes and the report.
Imports System.Math

Partial Class PileCapacityForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One labelled routine steered by GoTo. L0 re-enters input copying, which the hd rerun uses.
    ''' L1 follows the tip-layer search, and L3 to L6 set the perimeter and handle fill and cut. L27
    ''' cuts a layer into pieces, L8 closes the friction table, and L9 to L16 find the tip
    ''' resistance R. L17 totals capacity. L25, L18 and L26 drive diagram drawing, L21 and L22
    ''' compute forces at depth, L23 shows results and L24 catches errors.
    ''' </summary>
    Private Sub Command1_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles Command1.Click
        ' Ratio Gz/Gzd of a single stability pass; the form-level Kiuo keeps the largest ratio
        ' seen over all passes of this run.
        Dim kiuo1 As Single
        Dim n_c As Single
        Dim n_fi As Single
        Dim n_ny As Single
        ' Column of table nabc1 where A0 sits for the current pile kind; B0 and C0 are read from
        ' the next two columns.
        Dim tabCol As Short
        Dim nz As Single
        ' The four "...eq" and "...el" locals hold the values from the previous depth step of the
        ' diagram loop, paired with nzet1, ncet1, nmomentotrisv and nkonsoltisv, so each drawing
        ' call gets both the current value and the previous one.
        Dim nkonsoltiseveq As Single
        Dim nmomentotriseveq As Single
        Dim ncel As Single
        Dim nzel As Single
        Dim nmomentotrisv As Single
        Dim nkonsoltisv As Single
        Dim nzet1 As Single
        Dim ncet1 As Single
        Dim nak_1, nak_2, nak_3 As Single
        Dim nkprnleq1, nkprnleq As Single
        ' Degrees taken off the friction angle by seismicity: 0 at 6, 2 at 7, 4 at 8 and 7 at 9
        ' points.
        Dim nfiRed As Short
        Dim nforceEq As Single
        Dim ntab2 As Single
        Dim nfrac As Single
        Dim nhsr As Single
        Dim nhz1 As Single
        ' Repetition class 1 to 3 taken from the Option8 radio buttons; it selects Yeq4.
        Dim i_rep As Short
        Dim sch As Single
        Dim liepNext As Integer
        ' Cleared at L26 and set at the end of each body pass, so re-entering the depth loop
        ' resumes at liepNext only once and later iterations step on normally.
        Dim ef As Boolean = False
        Dim nqz, n_z0, nmz, ns1, nn3 As Single
        Dim irow As Short
        Dim nn2, nn_, nn1, ns As Single
        Dim s_qmf_l0 As String
        Dim n_qmf_l0, ndist2, ndist1 As Single
        Dim itab As Short
        Dim nzDepth As Single
        Dim imasys73, imasys72, nvarEq As Short
        Dim i_x3, i_x2, i_x1, i_y As Integer
        Dim nxmas_meq, nxmas_qeq, nxmas_m, nxmas_q As Single
        Dim n_nd1_, nfdueq, nfdu, nyc_n As Single
        Dim en_ip, en_l, ny_ch, nd As Single
        Dim ktext As String
        Dim nfiLayer, nforce, ni_n, nksv3, nlfrac, nl1, ntab1 As Single
        Dim nso As Short
        Dim sIL As String
        Dim iil1 As Short
        Dim nk As Single
        Dim en As Short
        Dim l0_trans As Single
        Dim isClayDense, isLoamDense As Short
        ' nkpar is the pile length already counted into the friction table, k1 the current piece,
        ' and k2 the part of the layer still waiting below it. nkpar1 and nkpar2 collect the
        ' weighted K integral and the length inside Lk. nkpar3 and nkpar4 hold the first two
        ' distinct K values, and nld1 and nld2 their thicknesses.
        Dim k2, k1, nkpar, nc_h, ny_avg, nfi_avg, nc_avg, nkpar2, nkpar1, nkpar3, nkpar4, nld1, nld2 As Single
        Dim isLoessDepth, isLoessTip As Short
        Dim isIlReport, isLooseReport, isDense, isClayReport, isLoamReport, isDenseReport As Short
        Dim nextra, nshift, nfn, ncp, nll As Single
        Dim isaveRow As Short
        Dim nfillFlag, nhz, nfillBelow, nfl, nperim As Single
        Dim isoilType, ii As Short
        ' ncumDepth and ntotalDepth are layer-bottom depths summed from MS7 column 1. nhdApplied
        ' records the hd that triggered the single rerun, so the rerun happens at most once.
        Dim ncumDepth, ntotalDepth, nhdApplied As Single
        ' Zero on the first pass. After hd is computed, the GoTo L0 rerun keeps this value, so the
        ' second pass splits pieces at hd and gives them no seismic friction above it.
        Dim nhd As Single = 0

        ' The other standard runs this same procedure through CalculatePileCapacity, which
        ' sets _spCalc and calls back here.
        If Not SnipStandardItem.Checked And Not _spCalc Then
            CalculatePileCapacity()
            Exit Sub
        End If

        ' MrzIndex = 1 selects the frozen-ground case. Under SnipStandardItem that case is refused
        ' before any field or grid is touched.
        If MrzIndex = 1 And SnipStandardItem.Checked Then
            MsgBox("Расчет в условиях вечномерзлых грунтов по СНиП не реализован. " &
                   "Переключите теорию расчета на СП25.13330.2020", vbCritical, "Вечномерзлые грунты")
            Exit Sub
        End If

        ' Frozen ground under the other standard needs a nonzero temperature coefficient in
        ' MenuItem30; a zero or non-numeric entry stops the run.
        If MrzIndex = 1 And Val(MenuItem30.Text) = 0 Then
            MsgBox("Задайте значение температурного коэффициента в верхнем меню программы.", vbCritical, "Вечномерзлые грунты")
            Exit Sub
        End If

        ' Informational only. The run goes on, and the negative-force options stay checked for
        ' later use.
        If RqnIndex = 0 And (argreg2.Checked Or rgeg54.Checked) And Not _isDrawGrid And irasfd <> 3 Then
            MsgBox("Включен учет отрицательной силы при расчете свайного куста. " &
                   "Текущий расчет будет выполнен без учета отрицательной силы.", vbInformation, "Отрицательная сила")
        End If

        ' Caches the load inputs used later. Text2(15) and Text2(14) are Q and M of the ordinary
        ' combination, Text2(8) and Text2(9) are Q,eq and M,eq of the special one, and Text2(17)
        ' is a user-given depth z where zero means "choose automatically".
        n_Text2_14_Text = Val(Text2(14).Text)
        n_Text2_15_Text = Val(Text2(15).Text)
        n_Text2_17_Text = Val(Text2(17).Text)
        n_Text2_8_Text = Val(Text2(8).Text)
        n_Text2_9_Text = Val(Text2(9).Text)

        ' Called ahead of reading _Text2_32, whose value serves below as the pile modulus E in Ae,
        ' Mf, Gz, Mz and Qz.
        ApplyPressureSelection()

        i_Text2_32_Text = CInt(Val(_Text2_32.Text))

        ' Status codes start at zero each run. Later steps store 6 to 18 for refusals and seismic
        ' rule breaks, and 23 to 25 for K and L1 table-edge cases. Callers read info after the
        ' handler returns.
        info = 0
        info2 = 0
        info11 = 0

        ' Twelve columns for the side-friction table. Columns 0 and 1 take depths, 2 the piece
        ' thickness hi, 3 and 4 fi and Fi, 5 and 6 Yeq2 and Fi(eq), 7 K, 8 to 10 the averaged soil
        ' values, and 11 Ycf.
        MS1.FormatString = "Глубина от FL, м" &
            "|Расчетная глубина, м" &
            "|Cлой hi, м  " &
            "| fi, т/м2 " &
            "| Fi, т    " &
            "|Yeq2" &
            "|Fi(eq),т  " &
            "|Коэф.пропорц. K, т/м4" &
            "| YI,т/м3             " &
            "|ФI,градус           " &
            "|CI,т/м2             " &
            "|Ycf   "

        If Check3.CheckState = Windows.Forms.CheckState.Checked Then
            Text2(4).Text = "2000"
        End If

        ' Text2(5) is the largest piece length allowed when cutting layers. Zero, blank or values
        ' above 2 become 2; for example 3 is reset to 2 and 1.5 is kept.
        If Val(Text2(5).Text) = 0 Or Val(Text2(5).Text) > 2 Then
            Text2(5).Text = "2"
        End If

        ' Any runtime error from here to the end, including in called routines, lands at L24,
        ' which shows a generic message and sets info 18.
        On Error GoTo L24

        Label20.BackColor = Color.White
        Label20.Text = ""
        HelpTextBox.BackColor = Color.White

        ' Reset before L0, not after, so the hd rerun neither clears the rerun guard nor forgets
        ' the largest Gz/Gzd ratio from the first pass.
        nhdApplied = 0
        Kiuo = 0

' Re-entry point. Everything below runs again when hd first becomes positive; nhd then keeps its
' value and nhdApplied blocks a third pass.
L0:
        CopyInputsToMainForm()

        ' Enables Form1.Timer14 and spins with DoEvents until Index14 becomes nonzero, so the UI
        ' keeps responding while the other form finishes its step.
        Index14 = 0
        Form1.Timer14.Enabled = True
        Do While Index14 = 0
            System.Windows.Forms.Application.DoEvents()
        Loop

        n_skvaj_Text10_Text = Val(BoreholeForm.Text10.Text)
        Label4.Text = ""
        priss()
        DrawPile()

        ' When irasfd is 2 the pile length comes from _requestedLoad, not from the form field.
        If irasfd = 2 Then _designLoad = _requestedLoad

        If picbox1.Visible And irasfd <> 2 Then Command12_Click(Command12, New System.EventArgs())

        ' Statuses 2 to 5 and 26 in info, which was zeroed above, end the run quietly before any
        ' layer is read.
        prov_ugv()

        If (info >= 2 And info <= 5) Or info = 26 Then Exit Sub

        ncumDepth = 0
        _lValue2 = 0
        ntotalDepth = 0
        itsv = 0

        ' Rows 1 to Rows-2 are the soil layers; row 0 is the header and the last row is left out.
        ' A positive column-22 value in any layer only warns once, and the run continues.
        For ii = 1 To Form1.MS7.Rows - 2
            Form1.MS7.Row = ii
            Form1.MS7.Col = 22
            If Val(Form1.MS7.Text) > 0 Then
                MsgBox("Учет набухающих грунтов по СНиП нереализован!", vbCritical, "Предупреждение")
                Exit For
            End If
        Next

        ' Total borehole depth as the sum of all layer thicknesses in column 1.
        For ii = 1 To Form1.MS7.Rows - 2
            Form1.MS7.Row = ii
            Form1.MS7.Col = 1
            ntotalDepth = ntotalDepth + Val(Form1.MS7.Text)
        Next

        ' Finds the layer holding the pile tip. ncumDepth is the running bottom of layer ii, and
        ' _lValue2 is its top (0 for the first layer). Example: layers 2, 3 and 4 m with an
        ' embedded length of 7.5 m give bottoms 2, 5 and 9, so the tip is in layer 3 with _lValue2
        ' = 5.
        For ii = 1 To Form1.MS7.Rows - 2
            Form1.MS7.Row = ii
            Form1.MS7.Col = 1
            ncumDepth = ncumDepth + Val(Form1.MS7.Text)
            If ii > 1 Then _lValue2 = ncumDepth - Val(Form1.MS7.Text)

            ' _designLoad − L0 (BoreholeForm.Text10) is the embedded length throughout.
            ' _designLoad is reported as the pile length hсв and Text10 as the free length L0.
            If _designLoad - Val(BoreholeForm.Text10.Text) < ncumDepth Then
                Form1.MS7.Col = 5
                ' Column 5 is the soil type code. This code reports code 8 as rock, code 13 as
                ' loess and code 15 as peat, and treats code 9 as fill.
                isoilType = CShort(Val(Form1.MS7.Text))
                ' Yc multiplies Fd for friction piles. 1 by default; 0.8 for bored piles on code
                ' 13; -0.8 as a marker for the Sr<0.9 case, which the Yc report turns back into
                ' 0.8.
                _temperatureCoefficient = 1

                ' Option4 is the bored-pile choice and Option2 the driven one, as the report text
                ' for each branch shows.
                If Option4.Checked Then
                    If isoilType = 13 Then _temperatureCoefficient = 0.8
                    If isoilType = 5 Or isoilType = 6 Or isoilType = 7 Or isoilType = 10 Or isoilType = 11 Or
                        isoilType = 12 Or isoilType = 14 Then
                        Form1.MS7.Col = 16
                        '     если лессовые и стадия предельного состояния
                        If Val(Form1.MS7.Text) < 0.9 Then _temperatureCoefficient = -0.8
                    End If
                End If

                ' Driven piles. itsv 1 is rock (code 8), 2 is code 1 that is not loose, and 6 is
                ' code 12 whose column 10 exceeds 5098.6. The report treats 1, 2 and 6 as
                ' end-bearing.
                If Option2.Checked Then
                    Form1.MS7.Col = 5
                    If CShort(Val(Form1.MS7.Text)) = 8 Then
                        itsv = 1
                    End If
                    If CShort(Val(Form1.MS7.Text)) = 1 Then
                        Form1.MS7.Col = 13
                        If Form1.MS7.Text <> "рыхлый" Then itsv = 2
                    End If
                    Form1.MS7.Col = 5
                    If CShort(Val(Form1.MS7.Text)) = 12 Then
                        Form1.MS7.Col = 10
                        If Val(Form1.MS7.Text) > 5098.6 Then itsv = 6
                    End If
                Else
                    ' Bored piles on rock: itsv 3 when the tip goes at least 0.5 m into the rock
                    ' layer, 4 when less. Example: embedded 7.5 m and layer top 5 m give 2.5 m, so
                    ' itsv is 3.
                    Form1.MS7.Col = 5
                    If CShort(Val(Form1.MS7.Text)) = 8 Then
                        If _designLoad - _lValue2 - Val(BoreholeForm.Text10.Text) >= 0.5 Then
                            itsv = 3
                            _ldValue = _designLoad - _lValue2
                        End If
                        If _designLoad - _lValue2 - Val(BoreholeForm.Text10.Text) < 0.5 Then
                            itsv = 4
                        End If
                    End If
                End If

                ' Leaves the search as soon as the tip layer is found; the strict "<" above means
                ' a tip exactly on a layer bottom counts as being in the next layer.
                GoTo L1
            End If
        Next

        ' Reached only when no layer bottom lies below the tip. Both a pile longer than the
        ' borehole and one exactly as long set info 6 and stop; the message appears only
        ' interactively.
        If _designLoad - Val(BoreholeForm.Text10.Text) > ncumDepth Then
            If irasfd = 0 Then MsgBox("Длина сваи превысила глубину скважины.", vbCritical, "Ошибка")
            info = 6
            Exit Sub
        Else
            If irasfd = 0 Then MsgBox("Длина сваи равна глубине скважины.", vbCritical, "Ошибка")
            info = 6
            Exit Sub
        End If

L1:
        ' Distance from the pile tip to the borehole bottom. Under 5 m it only warns, and the
        ' calculation continues.
        n_dlinsv = ntotalDepth - (_designLoad - Val(BoreholeForm.Text10.Text))

        If n_dlinsv < 5 Then
            If irasfd = 0 Then MsgBox("Расстояние от низа сваи до дна скважины " & Format(n_dlinsv, "0.000") & "м. " &
                "Нарушено требование СП50-102-2003 п.5.12: Глубина инженерно-геологических выработок должна быть " &
                "не менее чем на 5м ниже проектируемой глубины заложения нижних концов свай при их рядовом расположении и нагрузках " &
                "на куст свай до 3МН.", vbCritical, "Нарушение требований СП50-102-2003")
        End If

        If dsys6 <> 1 Then
            itimer15 = 1
            Form1.Timer15.Enabled = True
            Do While itimer15 = 1
                Application.DoEvents()
            Loop
        End If

        ' Depth of the tip below the top of its layer; in the example above, 7.5 − 5 = 2.5 m.
        nrast1 = _designLoad - Val(BoreholeForm.Text10.Text) - _lValue2

        ' Option1(0) forces a friction pile. A tip on rock (itsv 1, 3 or 4) is refused with info
        ' 7; itsv 2 and 6 are reset to 0 and treated as friction piles.
        If Option1(0).Checked Then
            If itsv = 1 Or itsv = 3 Or itsv = 4 Then
                If irasfd = 0 Then MsgBox("Свая опирается в скальный грунт и не может быть висячей.", vbCritical, "Висячая свая")
                info = 7
                Exit Sub
            End If
            itsv = 0
        End If

        ' Option1(1) forces an end-bearing pile and sets itsv 5, unless the driven-pile automatic
        ' R case (info 8) or a bored pile on rock (info 9) stops the run. Option1(2) keeps the
        ' itsv found from the soil.
        If Option1(1).Checked Then
            If itsv = 0 And Option2.Checked And Check3.CheckState = Windows.Forms.CheckState.Checked Then
                If irasfd = 0 Then MsgBox("Автоматическое определение R невозможно. Задайте значение R.", vbCritical, "Свая-стойка")
                info = 8
                Exit Sub
            End If
            If (itsv = 3 Or itsv = 4) And Option4.Checked Then
                If irasfd = 0 Then MsgBox("Принудительно задавать сваи-стойки можно только для забивных свай.", vbCritical, "Свая-стойка")
                info = 9
                Exit Sub
            End If
            itsv = 5
        End If

        HelpTextBox.Text = ""

        ' The report is rebuilt from scratch only in interactive mode. Every later append is
        ' guarded by irasfd = 0, so batch runs build no text.
        If irasfd = 0 Then
            ReportText = ""
            NewLine = vbCrLf
        End If

        If irasfd = 0 Then ReportText = ReportText & "<< Расчет несущей способности сваи по грунту" & NewLine
        If irasfd = 0 Then ReportText = ReportText & IIf(_spCalc, "по СП 24.13330.2021 раздел 7 >>", "по СНиП 2.02.03-85 раздел 4 >>") & NewLine & NewLine

        ' Seismicity is 6 plus the index of the checked Option7 button, giving 6 to 9 points; with
        ' none checked the previous ises1 stays.
        For ii = 0 To 3
            If Option7(ii).Checked = True Then ises1 = 6 + ii
        Next ii
        ' CalculateCoefficient and CalculateSpecialCoefficient read the seismicity as SoilIndex.
        SoilIndex = ises1

        For ii = 0 To 2
            If Option8(ii).Checked = True Then i_rep = 1 + ii
        Next ii

        ' On the first pass only (nhd = 0), a seismic site with embedment under 4 m records info
        ' 10 but still calculates.
        If nhd = 0 And ises1 <> 6 And _designLoad - Val(BoreholeForm.Text10.Text) < 4 Then
            If irasfd = 0 Then MsgBox("Внимание! Согласно требований п.11.11 СНиП 2.02.03-85 при сейсмике заглубление сваи в грунт " &
                "должно быть не менее 4м.", vbCritical, "Заглубление свай")
            info = 10
        End If

        If irasfd = 0 Then ReportText = ReportText & "Cейсмичность здания (сооружения) : " & Str(ises1) & " баллов" & NewLine

        If Val(ises1) <> 6 Then
            If irasfd = 0 Then ReportText = ReportText & "Повторяемость : " & Str(i_rep) & NewLine
        End If

        ' Yeq4 by repetition class: 0.85, 1 or 1.15. At seismicity 6 it is forced to 1 whatever
        ' class is picked.
        If Val(i_rep) = 1 Then _yEqValue4 = 0.85
        If Val(i_rep) = 2 Then _yEqValue4 = 1
        If Val(i_rep) = 3 Then _yEqValue4 = 1.15
        If Val(ises1) = 6 Then _yEqValue4 = 1

        If irasfd = 0 Then ReportText = ReportText & NewLine & "В таблице 1 представлены грунтовые слои под подошвой ростверка :" & NewLine & NewLine

        If Option2.Checked Then
            If irasfd = 0 Then ReportText = ReportText & NewLine & NewLine & "Свая забивная сечением " & Text2(3).Text & "x" & Text2(3).Text & "мм" & NewLine
            If irasfd = 0 And Form1.WellCrushMenu.Checked Then ReportText = ReportText & "Погружение сваи вдавливанием" & NewLine
        Else
            If irasfd = 0 Then ReportText = ReportText & NewLine & "Свая " & Combo1.Text & NewLine
            If Combo1.SelectedIndex >= 2 Then
                ' _groundwaterLevel = -1 means no groundwater, so only a single soil-condition
                ' line is written.
                If _groundwaterLevel = -1 Or _designLoad < _groundwaterLevel Then
                    If irasfd = 0 Then ReportText = ReportText & Combo2.Text & NewLine
                Else
                    If irasfd = 0 Then ReportText = ReportText & "Выше УГВ - " & Combo2.Text & NewLine
                    If irasfd = 0 Then ReportText = ReportText & "Ниже УГВ - " & Combo2.Text & NewLine
                End If
            End If
            If irasfd = 0 Then ReportText = ReportText & NewLine & "Диаметр сваи dsv = " & Text2(3).Text & "мм" & NewLine
        End If

        If irasfd = 0 Then ReportText = ReportText & NewLine & "Длина сваи hсв = " & Format(_designLoad, "0.0##") & "м" & NewLine

        If irasfd = 0 Then ReportText = ReportText & "Длина выступающей части сваи из грунта L0 = " &
            Format(Val(BoreholeForm.Text10.Text), "0.0##") & "м" & NewLine

        ' In automatic mode the report names the pile kind from itsv. The forced modes only state
        ' friction or end-bearing.
        If Option1(2).Checked Then
            If irasfd = 0 Then ReportText = ReportText & NewLine & "Согласно требований п.2.2 по условиям взаимодействия с грунтом " & NewLine
            If itsv = 0 Then
                If irasfd = 0 Then ReportText = ReportText & "свая является висячей." & NewLine
            End If
            If itsv = 1 Then
                If irasfd = 0 Then ReportText = ReportText & "свая опирается на скалу и является сваей-стойкой." & NewLine
            End If
            If itsv = 2 Or itsv = 6 Then
                If irasfd = 0 Then ReportText = ReportText & "свая опирается на малосжимаемый грунт и является сваей-стойкой." & NewLine
            End If
            If itsv = 3 Then
                If irasfd = 0 Then ReportText = ReportText & "свая заходит в скальный грунт не менее чем на 0.5м" & NewLine
                If irasfd = 0 Then ReportText = ReportText & "и является сваей-стойкой." & NewLine
            End If
            If itsv = 4 Then
                If irasfd = 0 Then ReportText = ReportText & "свая заходит в скальный грунт менее чем на 0.5м" & NewLine
                If irasfd = 0 Then ReportText = ReportText & "и является сваей-стойкой." & NewLine
            End If
        Else
            If Option1(0).Checked Then
                If irasfd = 0 Then ReportText = ReportText & NewLine & "По условиям взаимодействия с грунтом свая является висячей." & NewLine
            Else
                If irasfd = 0 Then ReportText = ReportText & NewLine & "По условиям взаимодействия с грунтом свая является сваей-стойкой." & NewLine
            End If
        End If

        ComputeDrivenPileCapacity()

        If SysText1 = "" And SysText2 = "" And SysText3 = "" And SysText4 = "" Then GoTo L1

        ' Only driven or bored piles get the friction and tip calculation; any other choice jumps
        ' straight to showing the report.
        If Not (Option2.Checked Or Option4.Checked) Then GoTo L23

        ' The Yc lines are written only for friction piles (itsv = 0), since only those multiply
        ' Fd by Yc below.
        If itsv <> 0 Then
        Else
            If Option2.Checked Then
                If irasfd = 0 Then ReportText = ReportText & NewLine & "Коэффициент условий работы сваи в грунте Yc = 1" & NewLine
            End If
            If Option4.Checked And _temperatureCoefficient = 1 Then
                If irasfd = 0 Then ReportText = ReportText & NewLine & "Коэффициент условий работы сваи в грунте Yc = 1" & NewLine
            End If
            If Option4.Checked And _temperatureCoefficient = 0.8F Then
                If irasfd = 0 Then ReportText = ReportText & NewLine & "Коэффициент условий работы сваи в грунте Yc = 0.8" & NewLine
                If irasfd = 0 Then ReportText = ReportText & "Коэффициент принят для случая опирания сваи на лессовые грунты." & NewLine
            End If
            ' Compares tenths as integers so the -0.8 marker is caught without exact float
            ' equality. It is then replaced by 0.8, so Fd is multiplied by the positive factor.
            If Option4.Checked And CInt(_temperatureCoefficient * 10) = -8 Then
                _temperatureCoefficient = 0.8
                If irasfd = 0 Then ReportText = ReportText & NewLine & "Коэффициент условий работы сваи в грунте Yc = 0.8" & NewLine
                If irasfd = 0 Then ReportText = ReportText & "Коэффициент принят для случая опирания сваи" & NewLine
                If irasfd = 0 Then ReportText = ReportText & "на пылевато-глинистые грунты с Sr<0.9." & NewLine
            End If
        End If

        If Option2.Checked Then
            If irasfd = 0 Then ReportText = ReportText & NewLine & "Коэффициент условий работы грунта Ycr = 1"
            If irasfd = 0 Then ReportText = ReportText & NewLine & "Коэффициент условий работы грунта Ycf приведен в таблице 2." & NewLine
        End If

        If Option4.Checked Then
            If irasfd = 0 Then ReportText = ReportText & NewLine & "Коэффициент условий работы грунта Ycr = 1" & NewLine
        End If

        If Option2.Checked And irasfd = 0 Then
            Label4.Text = "Расчет для случая погружения сплошных и полых с закрытым нижним концом свай" &
                " механическими (подвесными), паровоздушными и дизельными молотами без выемки грунта, " &
                "использования подмыва для сооружений и зданий, кроме мостов, гидротехнических сооружений и опор " &
                "воздушных линий электропередачи."
        End If

        If Option4.Checked And irasfd = 0 Then
            Label4.Text = Label4.Text & "Расчет для сооружений и зданий, " &
                "кроме мостов, гидротехнических сооружений и опор воздушных линий электропередачи."
        End If

        ' Tip area A is needed only for friction piles. Section size Text2(3) is in mm. Driven
        ' square: d²/10⁶, so 300 mm gives 0.09 m². Bored round: 3.1415·d²/(4·10⁶), so 500 mm gives
        ' about 0.1963 m².
        If itsv <> 0 Then
        Else
            If Option2.Checked Then
                naplo = (Val(Text2(3).Text)) ^ 2 / 1000000
            Else
                naplo = (Val(Text2(3).Text)) ^ 2 * 3.1415 / 4000000
            End If
            If irasfd = 0 Then ReportText = ReportText & "Площадь опирания сваи на грунт А = " & Format(naplo, "0.00#####") & "м2" & NewLine
        End If

' Perimeter u in m from the section size in mm: 4·d for square piles (300 mm gives 1.2 m),
' 3.1415·d for round ones.
L3:
        If Option2.Checked Then
            nperim = Val(Text2(3).Text) * 4 / 1000
            If irasfd = 0 Then ReportText = ReportText & "Наружный периметр поперечного сечения сваи u = " &
                Format(nperim, "0.00#") & "м" & NewLine
        Else
            nperim = Val(Text2(3).Text) * 3.1415 / 1000
            If irasfd = 0 Then ReportText = ReportText & "Наружный периметр поперечного сечения сваи u = " &
                Format(nperim, "0.00#") & "м" & NewLine
        End If

        If SysText11 = "" And SysText22 = "" And SysText33 = "" And SysText44 = "" Then GoTo L0

        ' FL, the raft base elevation, is the Text2(48) level minus _hrText.
        nfl = Val(Text2(48).Text) - Val(_hrText)

        If irasfd = 0 Then ReportText = ReportText & NewLine & "Отметка подошвы ростверка FL = " & Format(nfl, "0.00#") & NewLine

        nfillBelow = 0

        ' Fill thickness Hz downward from the raft base. It counts the first layer when its code
        ' is 9, plus the second layer when that is also 9 and at least two layers exist.
        If Form1.MS7.Rows > 3 Then
            Form1.MS7.Col = 5
            Form1.MS7.Row = 2
            If CShort(Val(Form1.MS7.Text)) = 9 Then
                Form1.MS7.Col = 1
                nfillBelow = Val(Form1.MS7.Text)
            End If
        End If

        Form1.MS7.Col = 5
        Form1.MS7.Row = 1

        nhz = nfillBelow
        nfillFlag = 0

        ' A first layer that is not fill goes to L5, which handles cut ground and the HChangeIndex
        ' fill case.
        If Not (CShort(Val(Form1.MS7.Text)) = 9) Then GoTo L5

        Form1.MS7.Col = 1
        nhz = nhz + Val(Form1.MS7.Text)

L4:
        If irasfd = 0 Then ReportText = ReportText & "Толщина искусственной отсыпки от подошвы ростверка вниз Hz = " &
            Format(nhz, "0.00#") & NewLine

        ' BoreholeGrid row Combo9+1, column 1, minus Text1 and FL gives Hz1, the fill above the raft
        ' base. BoreholeGrid.Row is saved and restored around the read.
        isaveRow = CShort(BoreholeForm.BoreholeGrid.Row)
        BoreholeForm.BoreholeGrid.Row = Combo9.SelectedIndex + 1
        BoreholeForm.BoreholeGrid.Col = 1

        nhz1 = Val(BoreholeForm.BoreholeGrid.Text) - Val(BoreholeForm.Text1.Text) - nfl

        ' Hz1 is never negative; a borehole top below FL means there is no fill above the raft
        ' base.
        If nhz1 < 0 Then nhz1 = 0

        If irasfd = 0 And LastHChangeIndex / 1000 >= nhz1 Then ReportText = ReportText & "Толщина искусственной отсыпки от подошвы ростверка вверх Hz1 = " & Format(nhz1, "0.00#") & NewLine

        If irasfd = 0 And LastHChangeIndex / 1000 < nhz1 Then ReportText = ReportText & "Толщина искусственной отсыпки Hz1 = " & Format(LastHChangeIndex / 1000, "0.00#") & NewLine

        ' Hz1 is also capped at LastHChangeIndex in metres (the value is divided by 1000), and the
        ' report line chosen above shows whichever value is used.
        If LastHChangeIndex / 1000 < nhz1 Then nhz1 = LastHChangeIndex / 1000

        BoreholeForm.BoreholeGrid.Row = isaveRow

        ' nhz becomes the total fill Hz + Hz1. It decides between the 3 m and under-3 m rules for
        ' the design-depth shift.
        nhz = nhz + nhz1

        ' With argreg1 checked and more than 1 m of fill, the fill thickness goes to otric_uchet
        ' through nhz_trans.
        If argreg1.Checked And nhz > 1 Then
            nhz_trans = nhz
            otric_uchet()
        End If

        GoTo L6

L5:
        ' HChangeIndex = 1 treats the site as fill with no own fill layer. nhz restarts at 0,
        ' nfillFlag = 1 selects the DL-based shift formulas, and L4 adds Hz1.
        If HChangeIndex = 1 Then
            nhz = 0
            nfillFlag = 1
            GoTo L4
        End If

        ' m_tolsh_podsip is read in mm; only thicknesses above 1000 mm are passed on, converted to
        ' metres.
        If argreg1.Checked And Val(m_tolsh_podsip.Text) > 1000 Then
            nhz_trans = Val(m_tolsh_podsip.Text) / 1000
            otric_uchet()
        End If

        isaveRow = CShort(BoreholeForm.BoreholeGrid.Row)
        BoreholeForm.BoreholeGrid.Row = Combo9.SelectedIndex + 1
        BoreholeForm.BoreholeGrid.Col = 1

        ' Cut depth Hsr: borehole top minus Text1 minus FL. A positive value means ground above
        ' the raft base was removed; negative values become 0 after the report line.
        nhsr = Val(BoreholeForm.BoreholeGrid.Text) - Val(BoreholeForm.Text1.Text) - nfl

        If irasfd = 0 And nhsr > 0 Then ReportText = ReportText & "Срезка грунта до низа подошвы ростверка Hsr = " & Format(nhsr, "0.00#") & NewLine

        If nhsr < 0 Then nhsr = 0

        BoreholeForm.BoreholeGrid.Row = isaveRow

' The surface elevation is computed the same way in both branches; only its report name differs,
' FN for natural ground and DL for planned fill.
L6:
        If nhz = 0 Then
            isaveRow = CShort(BoreholeForm.BoreholeGrid.Row)
            BoreholeForm.BoreholeGrid.Row = Combo9.SelectedIndex + 1
            BoreholeForm.BoreholeGrid.Col = 1
            nfn = Val(BoreholeForm.BoreholeGrid.Text) - Val(BoreholeForm.Text1.Text)
            If irasfd = 0 Then ReportText = ReportText & "Отметка природного рельефа FN = " & Format(nfn, "0.00#") & NewLine
            BoreholeForm.BoreholeGrid.Row = isaveRow
        Else
            isaveRow = CShort(BoreholeForm.BoreholeGrid.Row)
            BoreholeForm.BoreholeGrid.Row = Combo9.SelectedIndex + 1
            BoreholeForm.BoreholeGrid.Col = 1
            nfn = Val(BoreholeForm.BoreholeGrid.Text) - Val(BoreholeForm.Text1.Text)
            If irasfd = 0 Then ReportText = ReportText & "Отметка верха планировки DL = " & Format(nfn, "0.00#") & NewLine
            BoreholeForm.BoreholeGrid.Row = isaveRow
        End If

        ' nshift is added to each piece's depth below FL to give its design depth _hrValue. Fill
        ' of 3 m or more (nfillFlag 0) gives −3 + Hz1: with Hz = 2 and Hz1 = 2 it is −1, so a
        ' point 1 m below FL has design depth 0. Fill under 3 m gives −Hz. Cut of 3 m or more
        ' gives +3.
        nshift = 0

        If nhz >= 3 And nfillFlag = 0 Then
            nshift = -3 + nhz1
        End If

        If nhz >= 3 And nfillFlag = 1 Then
            nshift = -nfl - 3 + nfn
        End If

        If nhz < 3 And nhz <> 0 And nfillFlag = 0 Then
            nshift = -nhz + nhz1
        End If

        If nhz < 3 And nhz <> 0 And nfillFlag = 1 Then
            nshift = -nfl - nhz + nfn
        End If

        If nhsr >= 3 Then
            nshift = 3
        End If

        nextra = 0

        ' Without fill and without a large cut, the whole cut depth under 3 m is added later
        ' through nextra. Example: a 2 m cut makes a point 1 m below FL count as 3 m deep.
        If nshift = 0 And nhz = 0 Then
            If irasfd = 0 Then ReportText = ReportText & "Расчетную глубину погружения сваи берем от отметки FN" & NewLine
            nextra = nhsr
        End If

        If nhz < 3 And nhz <> 0 Then
            If irasfd = 0 Then ReportText = ReportText & "При искусственной отсыпке (Hz+Hz1) менее 3м расчетную" & NewLine
            If irasfd = 0 And nfillFlag = 0 Then ReportText = ReportText & "глубину погружения сваи берем от отметки DL-Hz-Hz1 = " &
                Format(nfl - nhz + nhz1 - Val(BoreholeForm.Text10.Text), "0.00#") & NewLine
            If irasfd = 0 And nfillFlag = 1 Then ReportText = ReportText & "глубину погружения сваи берем от отметки отметки DL-Hz1 = " &
                Format(nfn - nhz - Val(BoreholeForm.Text10.Text), "0.00#") & NewLine
        End If

        If nhz >= 3 Then
            If irasfd = 0 Then ReportText = ReportText & "При искусственной отсыпке (Hz+Hz1)= 3м и более расчетную" & NewLine
            If irasfd = 0 And nfillFlag = 0 Then ReportText = ReportText & "глубину погружения сваи берем от отметки DL-3м = " &
                Format(nfl - 3 + nhz1 - Val(BoreholeForm.Text10.Text), "0.00#") & NewLine
            If irasfd = 0 And nfillFlag = 1 Then ReportText = ReportText & "глубину погружения сваи берем от отметки DL-3м = " &
                Format(nfn - 3 - Val(BoreholeForm.Text10.Text), "0.00#") & NewLine
        End If

        If nshift = 3 And nhsr >= 3 Then
            If irasfd = 0 Then ReportText = ReportText & "При срезке грунта 3м и более расчетную" & NewLine
            If irasfd = 0 Then ReportText = ReportText & "глубину погружения сваи берем от отметки FL+3м = " &
                Format(nfl + 3, "0.00#") & NewLine
        End If

        MS1.Col = 0
        MS1.Row = 0
        MS1.Text = "Глубина от FL, м"

        ' With a free length L0 the depth column is relabelled from DL when the first layer is
        ' fill, otherwise from FN.
        If Val(BoreholeForm.Text10.Text) > 0 Then
            MS1.Col = 0
            MS1.Row = 0
            Form1.MS7.Col = 5
            Form1.MS7.Row = 1
            If CShort(Val(Form1.MS7.Text)) = 9 Then
                MS1.Text = "Глубина от DL, м"
            Else
                MS1.Text = "Глубина от FN, м"
            End If
        End If

        nshift = nshift + nextra

        If dsys6 <> 1 Then GoTo L3

        ' Every accumulator for the friction table, K and the soil averages is cleared here, after
        ' L0, so the hd rerun starts from zero.
        isDenseReport = 0
        isLoamReport = 0
        isClayReport = 0
        isDense = 0
        ExcludeFlag = 0
        isLooseReport = 0
        isIlReport = 0
        nkpar2 = 0
        nkpar1 = 0
        nkpar3 = -1
        nkpar4 = -1
        ncpk_total = 0
        ncpk_total_ll = 0
        nld1 = 0
        nld2 = 0
        isLoessDepth = 0
        isLoessTip = 0
        nc_h = 0
        _fiValue = 0
        nkpar = 0
        _fiSValue = 0
        FiOtr = 0
        FiOtrS = 0
        ny_avg = 0
        nfi_avg = 0
        nc_avg = 0
        nsry_y = 0
        k1 = 0
        k2 = 0
        _fillThickness = 0
        isLoamDense = 0
        isClayDense = 0

        ' Keeps only the header row, then adds row 1 with zero depths as the start of the table.
        MS1.Rows = 1
        MS1.Rows = MS1.Rows + 1
        MS1.Row = 1
        MS1.Col = 0
        MS1.Text = "0"
        MS1.Col = 1
        MS1.Text = "0"

        If dsys66 <> 1 Then GoTo L0

        ' Lk = 3.5·d + 1.5 with d in m, the depth over which K and the soil averages are taken. A
        ' 400 mm pile gives 2.9 m. Option11(1) lengthens it by Text2(16).
        l0_trans = 3.5 * Val(Text2(3).Text) / 1000 + 1.5

        ' l' = 0.2·(1 + 4·th(10/l))·l over the embedded length l, the depth down to which the
        ' vibration check (koleb) sums Cp,k·lk a second time.
        nll = 0.2 * (1 + 4 * Tanh(10 / (_designLoad - Val(BoreholeForm.Text10.Text)))) * (_designLoad - Val(BoreholeForm.Text10.Text))

        If Option11(1).Checked And Val(Text2(16).Text) > 0 Then
            l0_trans = l0_trans + Val(Text2(16).Text)
        End If

        ' Visits each layer top-down. _fillThickness first jumps to the layer bottom, and k1 is
        ' the whole layer thickness. The cut rules at L27 then move the lower part into k2 and
        ' raise _fillThickness to the cut, so each recorded piece spans _fillThickness − k1 to
        ' _fillThickness.
        For ii = 1 To Form1.MS7.Rows - 2
            Form1.MS7.Row = ii
            Form1.MS7.Col = 1
            _fillThickness = _fillThickness + Val(Form1.MS7.Text)
            nc_h = _fillThickness
            k1 = Val(Form1.MS7.Text)
            k2 = 0

L27:
            ' Design depth of the piece bottom; a negative shift never gives a negative depth.
            _hrValue = _fillThickness + nshift
            If _hrValue < 0 Then _hrValue = 0

            ' en becomes the first NdsvTable3 row (1 to 13) whose depth in column 1 reaches
            ' _hrValue; after the loop en is 14 when the piece lies deeper than every row.
            For en = 1 To 13
                If NdsvTable3(en, 1) >= _hrValue - 0.00001 Then
                    Exit For
                End If
            Next

            ' Cuts a piece that crosses a table depth, so each piece sits between two rows.
            ' Suppose the bracketing row is at depth 2, the piece bottom is at design depth 2.5
            ' and k1 is 2: the piece keeps 0.5 m, and 1.5 m moves to k2 to be cut again.
            If en <> 14 Then
                If k1 - 0.0001 > (_hrValue - NdsvTable3(en - 1, 1)) And _hrValue > 0 Then
                    k2 = k2 + (_hrValue - NdsvTable3(en - 1, 1))
                    _fillThickness = _fillThickness - (_hrValue - NdsvTable3(en - 1, 1))
                    k1 = k1 - (_hrValue - NdsvTable3(en - 1, 1))
                    GoTo L27
                End If
                ' Above design depth zero there is no table row to cut at, so such ground is taken
                ' in 1 m steps.
                If k1 - 0.0001 > 1 And _hrValue = 0 Then
                    k2 = k2 + 1
                    _fillThickness = _fillThickness - 1
                    k1 = k1 - 1
                    GoTo L27
                End If
            End If

            ' Cuts the piece at the negative-friction depth nhotri, so the sign and factor rules
            ' below apply to whole pieces only.
            If nhotri <> 0 Then
                If nhotri > 0 And _fillThickness - 0.00001 > nhotri And nhotri - 0.00001 > _fillThickness - k1 Then
                    k2 = k2 + _fillThickness - nhotri
                    k1 = k1 - (_fillThickness - nhotri)
                    _fillThickness = nhotri
                    GoTo L27
                End If
            End If

            ' Cuts at _hldrValue, so the driven-pile Ycf reduction falls on exactly the pieces at
            ' or above it.
            If _hldrValue <> 0 Then
                If _hldrValue > 0 And _fillThickness - 0.00001 > _hldrValue And _hldrValue - 0.00001 > _fillThickness - k1 Then
                    k2 = k2 + _fillThickness - _hldrValue
                    k1 = k1 - (_fillThickness - _hldrValue)
                    _fillThickness = _hldrValue
                    GoTo L27
                End If
            End If

            ' The remaining rules make at most one cut per pass, in this order: at hd (on the
            ' rerun), at Lk, at the depth where design depth turns zero (|nshift|), then to the
            ' Text2(5) maximum. Each cut loops back through L27.
            If nhd > 0 And _fillThickness - 0.00001 > nhd And nhd - 0.00001 > _fillThickness - k1 Then
                k2 = k2 + _fillThickness - nhd
                k1 = k1 - (_fillThickness - nhd)
                _fillThickness = nhd
            Else
                If l0_trans > 0 And _fillThickness - 0.00001 > l0_trans And l0_trans - 0.00001 > _fillThickness - k1 Then
                    k2 = k2 + (_fillThickness - l0_trans)
                    k1 = k1 - (_fillThickness - l0_trans)
                    _fillThickness = l0_trans
                Else
                    If nshift < 0 And _fillThickness - 0.00001 > Abs(nshift) And Abs(nshift) - 0.00001 > _fillThickness - k1 Then
                        k2 = k2 + (_fillThickness - Abs(nshift))
                        k1 = k1 - (_fillThickness - Abs(nshift))
                        _fillThickness = Abs(nshift)
                    Else
                        If k1 > Val(Text2(5).Text) Then
                            k2 = k2 + k1 - Val(Text2(5).Text)
                            _fillThickness = _fillThickness - (k1 - Val(Text2(5).Text))
                            k1 = Val(Text2(5).Text)
                        Else
                            ' A piece reaching past the tip is shortened to end at the tip; what
                            ' lies below is dropped, not carried in k2.
                            If nkpar + k1 > _designLoad - Val(BoreholeForm.Text10.Text) + 0.00001 Then
                                _fillThickness = _fillThickness - (nkpar + k1 - (_designLoad - Val(BoreholeForm.Text10.Text)))
                                k1 = k1 - (nkpar + k1 - (_designLoad - Val(BoreholeForm.Text10.Text)))
                            Else
                                ' Only a piece that passed every cut rule gets here; its length is
                                ' added to the counted length nkpar.
                                nkpar = nkpar + k1

                                ' Ycf is 1, except for driven piles with the piece bottom at
                                ' or above _hldrValue. There MenuItem11 gives 0.5 and
                                ' MenuItem12 gives 0.6. Bored piles take it by their type.
                                _soilFactor = 1

                                If Option2.Checked And _hldrValue <> 0 And _hldrValue >= _fillThickness Then
                                    If MenuItem11.Checked Then _soilFactor = 0.5
                                    If MenuItem12.Checked Then _soilFactor = 0.6
                                End If

                                ' Bored piles take Ycf from SetConditionFactorByLoad in place of
                                ' the driven-pile rule above.
                                If Option4.Checked Then SetConditionFactorByLoad()

                                If dsys5 <> 5 Then GoTo L27

                                Form1.MS7.Col = 5

                                _iValue1 = 0

                                ' Sand codes pick the NdsvTable3 column: codes 1 and 9 use 2, code
                                ' 2 uses 3, codes 3 and 4 use 4. Both indices match, because sand
                                ' needs no interpolation across columns.
                                If Val(Form1.MS7.Text) = 1 Or Val(Form1.MS7.Text) = 9 Then
                                    _iValue1 = 2
                                    _iValue2 = 2
                                End If

                                If Val(Form1.MS7.Text) = 2 Then
                                    _iValue1 = 3
                                    _iValue2 = 3
                                End If

                                If Val(Form1.MS7.Text) = 3 Or Val(Form1.MS7.Text) = 4 Then
                                    _iValue1 = 4
                                    _iValue2 = 4
                                End If

                                isDense = 0
                                ExcludeFlag = 0

                                ' Column 13 holds sand density. Dense sets isDense for the +30%
                                ' rule; loose sets ExcludeFlag, which zeroes the friction. The
                                ' report flags only remember that a case happened somewhere.
                                If _iValue1 <> 0 Then
                                    Form1.MS7.Col = 13
                                    If Form1.MS7.Text = "плотный" Then
                                        isDense = 1
                                        isDenseReport = 1
                                    End If
                                    If Form1.MS7.Text = "рыхлый" Then
                                        ExcludeFlag = 1
                                        isLooseReport = 1
                                    End If
                                End If

                                If dsys55 <> 5 Then GoTo L0

                                If _iValue1 <> 0 Then If _spCalc Then CalculateSpecialCoefficient() Else CalculateCoefficient()

                                nk = 0
                                ' K for the piece comes from nkprop_ after nkprop_pr_sp; the clay
                                ' rules below may replace it.
                                nkprop_pr_sp()
                                nk = nkprop_

L7:
                                If _iValue1 = 0 Then
                                    If _spCalc Then sessugl_sp() Else sessugl()
                                End If

                                iil1 = 0

                                ' Clay pieces hand their column pair and fraction to
                                ' ComputeInterpolationFactors through the _i1Value, _i2Value and
                                ' _i3Value fields and read the results back. The MS7 cell is then
                                ' read as the liquidity index IL.
                                If _iValue1 = 0 Then
                                    _i1Value = _iValue1
                                    _i2Value = _iValue2
                                    _i3Value = nfrac
                                    ComputeInterpolationFactors()
                                    _iValue1 = _i1Value
                                    _iValue2 = _i2Value
                                    nfrac = _i3Value

                                    ' IL of 1 or more uses table column 10 with no blend; above 1,
                                    ' iil1 also zeroes the friction.
                                    If Val(Form1.MS7.Text) >= 1 Then
                                        _iValue1 = 10
                                        _iValue2 = 10
                                        nfrac = 0
                                        If Val(Form1.MS7.Text) > 1 Then
                                            iil1 = 1
                                            isIlReport = 1
                                        End If
                                    End If

                                    ' K falls linearly by IL: 1800 below 0, 1800 to 1200 over 0 to
                                    ' 0.5, 1200 to 700 up to 0.75, 700 to 400 up to 1, and 0 above
                                    ' 1. Example: IL 0.6 gives 1200 − 500·0.4 = 1000.
                                    If Val(Form1.MS7.Text) < 0 Then nk = 1800

                                    If Val(Form1.MS7.Text) >= 0 And Val(Form1.MS7.Text) <= 0.5 Then
                                        nk = 1800 - 600 * ((Val(Form1.MS7.Text) - 0) / (0.5 - 0))
                                    End If

                                    If Val(Form1.MS7.Text) >= 0.5 And Val(Form1.MS7.Text) <= 0.75 Then
                                        nk = 1200 - 500 * ((Val(Form1.MS7.Text) - 0.5) / (0.75 - 0.5))
                                    End If

                                    If Val(Form1.MS7.Text) >= 0.75 And Val(Form1.MS7.Text) <= 1 Then
                                        nk = 700 - 300 * ((Val(Form1.MS7.Text) - 0.75) / (1 - 0.75))
                                    End If

                                    If Val(Form1.MS7.Text) > 1 Then nk = 0

                                    sIL = Form1.MS7.Text

                                    Form1.MS7.Col = 5

                                    ' Code 10 replaces that curve: 1200 below IL 0, 1200 − 500·IL
                                    ' from 0 to 1, and 0 above 1. Code 15 has K = 0.
                                    If Val(Form1.MS7.Text) = 10 And Val(sIL) < 0 Then nk = 1200
                                    If Val(Form1.MS7.Text) = 10 And Val(sIL) >= 0 Then nk = 1200 - 500 * (Val(sIL) / 1)
                                    If Val(Form1.MS7.Text) = 10 And Val(sIL) > 1 Then nk = 0
                                    If Val(Form1.MS7.Text) = 15 Then nk = 0

                                    Form1.MS7.Col = 5

                                    isLoamDense = 0
                                    isClayDense = 0
                                    isLoessDepth = 0

                                    ' Codes 10 and 14 with column 15 (reported as porosity ratio
                                    ' e) under 0.5, and codes 11 and 12 under 0.6, get the +15%
                                    ' friction increase below.
                                    If Val(Form1.MS7.Text) = 10 Or Val(Form1.MS7.Text) = 14 Then
                                        Form1.MS7.Col = 15
                                        If Val(Form1.MS7.Text) < 0.5 Then
                                            isLoamDense = 1
                                            isLoamReport = 1
                                        End If
                                    End If

                                    Form1.MS7.Col = 5

                                    If Val(Form1.MS7.Text) = 11 Or Val(Form1.MS7.Text) = 12 Then
                                        Form1.MS7.Col = 15
                                        If Val(Form1.MS7.Text) < 0.6 Then
                                            isClayDense = 1
                                            isClayReport = 1
                                        End If
                                    End If

                                    Form1.MS7.Col = 5

                                    ' Loess (code 13) deeper than 5 m is fixed to table row 5: en
                                    ' is forced to 5, and nlfrac is set to 1 below, so the row-5
                                    ' values are used unchanged.
                                    If Val(Form1.MS7.Text) = 13 And _hrValue > 5 Then
                                        en = 5
                                        isLoessDepth = 1
                                    End If
                                End If

                                ' Code 8, rock, gives no friction and K = 0. EquivalentCoefficient
                                ' −1 leaves the Yeq2 cell blank, and its absolute value 1 is used
                                ' in Fi(eq).
                                If Val(Form1.MS7.Text) = 8 Then
                                    nso = 1
                                    EquivalentCoefficient = -1
                                    nk = 0
                                Else
                                    nso = 0
                                End If

                                ' Interpolates in depth using the piece mid-depth, _hrValue −
                                ' k1/2. When en is 14 both rows become row 13 and nlfrac is 0.
                                ' Example: rows at 2 and 3 m and a mid-depth of 2.4 give nlfrac
                                ' 0.4.
                                ntab1 = NdsvTable3(en - 1, 1)
                                If en = 14 Then ntab1 = NdsvTable3(13, 1)
                                If en <> 14 Then
                                    ntab2 = NdsvTable3(en, 1)
                                End If
                                If en = 14 Then ntab2 = NdsvTable3(13, 1)

                                nl1 = _hrValue - k1 / 2
                                If nl1 < 0 Then nl1 = 0

                                If ntab1 <> ntab2 Then
                                    nlfrac = (nl1 - ntab1) / (ntab2 - ntab1)
                                    If isLoessDepth = 1 Then nlfrac = 1
                                Else
                                    nlfrac = 0
                                End If

                                ntab1 = NdsvTable3(en - 1, CInt(_iValue1))
                                If en = 14 Then ntab1 = NdsvTable3(13, CInt(_iValue1))
                                If en <> 14 Then
                                    ntab2 = NdsvTable3(en, CInt(_iValue1))
                                End If
                                If en = 14 Then ntab2 = NdsvTable3(13, CInt(_iValue1))

                                ' Values in both columns at that depth; _kfValue then blends the
                                ' two by nfrac. Example: 30 and 35 with nfrac 0.5 give fi = 32.5.
                                nksv3 = ntab1 + nlfrac * (ntab2 - ntab1)

                                ntab1 = NdsvTable3(en - 1, CInt(_iValue2))
                                If en = 14 Then ntab1 = NdsvTable3(13, CInt(_iValue2))
                                If en <> 14 Then
                                    ntab2 = NdsvTable3(en, CInt(_iValue2))
                                End If
                                If en = 14 Then ntab2 = NdsvTable3(13, CInt(_iValue2))

                                ni_n = ntab1 + nlfrac * (ntab2 - ntab1)

                                _kfValue = nksv3 + (ni_n - nksv3) * nfrac

                                Form1.MS7.Col = 5

                                ' Peat (code 15) takes a fixed fi of 0.5, before the
                                ' negative-friction and density rules.
                                If Val(Form1.MS7.Text) = 15 Then _kfValue = 0.5

                                ' Inside the negative-friction zone, fi depends on the chosen
                                ' option. argreg with erffef reverses its sign, with ererea zeroes
                                ' it, and with ererea2 multiplies it by nhotrm. argreg1 multiplies
                                ' by nhotrm, or uses nhotrm1 for peat. rgeg54 zeroes it.
                                If nhotri > 0 And _fillThickness <= nhotri And argreg.Checked And erffef.Checked Then
                                    _kfValue = -1 * _kfValue
                                End If

                                If nhotri > 0 And _fillThickness <= nhotri And argreg.Checked And ererea.Checked Then
                                    _kfValue = 0
                                End If

                                If nhotri > 0 And _fillThickness <= nhotri And argreg.Checked And ererea2.Checked Then
                                    _kfValue = _kfValue * nhotrm
                                End If

                                If nhotri > 0 And _fillThickness <= nhotri And argreg1.Checked Then
                                    If Val(Form1.MS7.Text) <> 15 Then
                                        _kfValue = _kfValue * nhotrm
                                    Else
                                        _kfValue = nhotrm1
                                    End If
                                End If

                                If nhotri > 0 And _fillThickness <= nhotri And rgeg54.Checked Then
                                    _kfValue = 0
                                End If

                                ' Dense sand raises fi and K by 30%; dense sandy loam, loam or
                                ' clay raises only fi, by 15%.
                                If isDense = 1 Then
                                    _kfValue = _kfValue * 1.3
                                    nk = nk * 1.3
                                End If

                                If isLoamDense = 1 Or isClayDense = 1 Then
                                    _kfValue = _kfValue * 1.15
                                End If

                                ' если слой рыхлый, то fi = 0
                                If ExcludeFlag = 1 Or iil1 = 1 Or nso = 1 Then
                                    _kfValue = 0
                                End If

                                ' Fi = fi·u·hi·Ycf. Example: fi 3.5 t/m², u 1.2 m, hi 1.5 m and
                                ' Ycf 1 give 6.3 t.
                                nforce = _kfValue * nperim * k1 * _soilFactor

                                ' Seismic Fi(eq) uses |Yeq2|. On the hd rerun, pieces ending at or
                                ' above hd get 0, and the small tolerance keeps a piece ending
                                ' exactly at hd out.
                                If nhd = 0 Then
                                    nforceEq = nforce * Abs(EquivalentCoefficient)
                                Else
                                    If nhd < _fillThickness Then nforceEq = nforce * Abs(EquivalentCoefficient)
                                    If nhd + 0.000001 >= _fillThickness Then nforceEq = 0
                                End If

                                ' Fd1 is the signed sum. FiOtr and FiOtrS collect only the
                                ' negative parts, so Fd1 + 2·|FiOtr| is the sum of absolute
                                ' values. Example: Fi of 10 and −3 give Fd1 = 7 and |Fd1| = 13.
                                _fiValue = _fiValue + nforce
                                If nforce < 0 Then FiOtr = FiOtr + nforce

                                _fiSValue = _fiSValue + nforceEq
                                If nforceEq < 0 Then FiOtrS = FiOtrS + nforceEq

                                If dsys4 <> 4 Or dsys7 <> 4 And Abs(Minute(ttime) - Minute(TimeOfDay)) > 2 Then GoTo L7

                                ' Each piece takes two table rows. The first holds hi and the
                                ' computed values; the second, added further down, holds the depth
                                ' of the piece bottom in columns 0 and 1.
                                MS1.Rows = MS1.Rows + 1
                                MS1.Row = MS1.Row + 1
                                MS1.Col = 2
                                MS1.Text = Format(k1, "0.0##")

                                ' The hi cell is tinted by whether the piece ends above
                                ' groundwater or below it; −1 counts as above.
                                If _groundwaterLevel = -1 Or _fillThickness - 0.0001 < _groundwaterLevel Then
                                    MS1.CellBackColor = ColorTranslator.FromOle(&HC0FFC0)
                                Else
                                    MS1.CellBackColor = ColorTranslator.FromOle(&HFFFFC0)
                                End If

                                ' Cp,k of the piece for koleb, kN/m3, by its soil: 20000 for coarse sand,
                                ' rock and clay soils with IL < 0, 15000 for fine and silty sand and
                                ' IL up to 0.5, 10000 for loose sand and IL up to 0.75, 6000 for
                                ' softer clay soils and peat. Sums of Cp,k·lk are in kPa.
                                Form1.MS7.Col = 12
                                ncp = Val(Form1.MS7.Text)
                                ' Maps column 12 (IL) to Cp,k; soil codes 1, 8, 9, 2 to 4 and 15
                                ' then override it, and loose sand forces 10000.
                                ncp = IIf(ncp > 0.75, 6000, IIf(ncp > 0.5, 10000, IIf(ncp >= 0, 15000, 20000)))
                                Form1.MS7.Col = 5
                                Select Case Val(Form1.MS7.Text)
                                    Case 1, 8, 9 : ncp = 20000
                                    Case 2 To 4 : ncp = 15000
                                    Case 15 : ncp = 6000
                                End Select
                                If ExcludeFlag = 1 Then ncp = 10000
                                ncpk_total = ncpk_total + ncp * k1
                                ' Adds only the part of the piece above l'. Example: l' = 8.09 m
                                ' and a piece from 7 to 9 m add Cp,k·1.09.
                                If _fillThickness - k1 < nll Then ncpk_total_ll = ncpk_total_ll + ncp * (Min(_fillThickness, nll) - _fillThickness + k1)

                                Form1.MS7.Col = 6

                                ' Inside Lk and below the MenuItem28 depth (entered in mm), γ goes
                                ' into the Lk average and the table. nsry_y sums γ·hi over the
                                ' whole pile for the bored-pile mean.
                                If l0_trans >= _fillThickness - 0.000001 And _fillThickness - 0.000001 > Val(MenuItem28.Text) / 1000 Then
                                    ny_avg = ny_avg + Val(Form1.MS7.Text) * k1
                                    MS1.Col = 8
                                    MS1.Text = Form1.MS7.Text
                                    MS1.CellBackColor = Color.White
                                    nsry_y = nsry_y + Val(Form1.MS7.Text) * k1
                                Else
                                    nsry_y = nsry_y + Val(Form1.MS7.Text) * k1
                                    If Option4.Checked Then
                                        MS1.Col = 8
                                        MS1.Text = Form1.MS7.Text
                                    End If
                                End If

                                If ises1 = 6 Then nfiRed = 0
                                If ises1 = 7 Then nfiRed = 2
                                If ises1 = 8 Then nfiRed = 4
                                If ises1 = 9 Then nfiRed = 7

                                Form1.MS7.Col = 7

                                ' Friction angle reduced for seismicity and never below zero.
                                ' Example: 28° at 8 points gives 24°.
                                nfiLayer = Val(Form1.MS7.Text) - nfiRed

                                If nfiLayer < 0 Then nfiLayer = 0

                                If l0_trans >= _fillThickness - 0.000001 And _fillThickness - 0.000001 > Val(MenuItem28.Text) / 1000 Then
                                    nfi_avg = nfi_avg + nfiLayer * k1
                                    MS1.Col = 9
                                    MS1.Text = Format(nfiLayer, "0.0##")
                                    MS1.CellBackColor = Color.White
                                End If

                                Form1.MS7.Col = 8

                                If l0_trans >= _fillThickness - 0.000001 And _fillThickness - 0.000001 > Val(MenuItem28.Text) / 1000 Then
                                    nc_avg = nc_avg + Val(Form1.MS7.Text) * k1
                                    MS1.Col = 10
                                    MS1.Text = Form1.MS7.Text
                                    MS1.CellBackColor = Color.White
                                End If

                                MS1.Col = 11
                                MS1.Text = Format(_soilFactor, "0.0##")

                                MS1.Col = 3
                                MS1.Text = Format(_kfValue, "0.0##")
                                MS1.CellBackColor = ColorTranslator.FromOle(&HC0FFC0)

                                If nhotri > 0 And _fillThickness <= nhotri Then
                                    MS1.CellBackColor = ColorTranslator.FromOle(&H7FEF8)
                                End If

                                MS1.Col = 4
                                MS1.Text = Format(nforce, "0.0##")
                                MS1.CellBackColor = ColorTranslator.FromOle(&HC0FFC0)

                                MS1.Col = 5
                                MS1.CellBackColor = ColorTranslator.FromOle(&HC0E0FF)

                                If EquivalentCoefficient >= 0 Then
                                    MS1.Text = Format(EquivalentCoefficient, "0.0##")
                                Else
                                    MS1.Text = ""
                                End If

                                MS1.Col = 6
                                MS1.Text = Format(nforceEq, "0.0##")
                                MS1.CellBackColor = ColorTranslator.FromOle(&HC0E0FF)

                                If l0_trans >= _fillThickness - 0.000001 Then
                                    MS1.Col = 7
                                    MS1.Text = " К=" & Format(nk, "0")
                                    MS1.CellBackColor = Color.White
                                End If

                                ' Collects the K integral over Lk with the weight 1 − z/Lk at the
                                ' piece mid-depth. The weight integrates to Lk/2, so a uniform K
                                ' comes back unchanged: K = 1000 over Lk = 3 m gives 1000·1.5 /
                                ' 1.5 = 1000.
                                If l0_trans >= _fillThickness - 0.000001 Then
                                    nkpar2 = nkpar2 + k1
                                    nkpar1 = nkpar1 + nk * (1 - (_fillThickness - k1 / 2) / l0_trans) * k1
                                End If

                                ' Records the first K met inside Lk and its thickness, then the
                                ' second distinct one. Any further change, including a return to
                                ' the first value, sets nkpar4 to −2, which selects the plain
                                ' weighted average.
                                If l0_trans >= _fillThickness - 0.000001 And nkpar3 = -1 Then
                                    nkpar3 = nk
                                    nld1 = nld1 + k1
                                Else
                                    If l0_trans >= _fillThickness - 0.000001 And nkpar3 = nk And nkpar4 = -1 Then
                                        nld1 = nld1 + k1
                                    Else
                                        If l0_trans >= _fillThickness - 0.000001 And nkpar4 = -1 Then
                                            nkpar4 = nk
                                            nld2 = nld2 + k1
                                        Else
                                            If l0_trans >= _fillThickness - 0.000001 And nkpar4 = nk Then
                                                nld2 = nld2 + k1
                                            Else
                                                If l0_trans >= _fillThickness - 0.000001 And nkpar4 <> nk Then
                                                    nkpar4 = -2
                                                End If
                                            End If
                                        End If
                                    End If
                                End If

                                MS1.Rows = MS1.Rows + 1
                                MS1.Row = MS1.Row + 1
                                MS1.Col = 0
                                MS1.Text = Format(_fillThickness, "0.0##")
                                MS1.Col = 1
                                MS1.Text = Format(_hrValue, "0.0##")

                                ' The pile is complete once the counted length reaches the
                                ' embedded length; the tolerance covers float sums of the piece
                                ' lengths.
                                If nkpar + 0.0001 >= _designLoad - Val(BoreholeForm.Text10.Text) Then GoTo L8

                                ' With no remainder left in k2 the layer is done and the next one
                                ' starts; otherwise the remainder becomes the next piece.
                                If Not (k2 > 0) Then Continue For

                                k1 = k2
                                _fillThickness = _fillThickness + k2
                                k2 = 0
                            End If
                        End If
                    End If
                End If
            End If

            ' Every path that did not record a piece, and every recorded piece with a remainder,
            ' goes back to the cut rules.
            GoTo L27
        Next

        If dsys44 <> 4 Or dsys77 <> 4 And Abs(Minute(ttime) - Minute(TimeOfDay)) > 5 Then GoTo L0

L8:
        ' A tip lying exactly on the last layer's bottom belongs to the next layer, matching the
        ' tip search above, so the next row is read for the tip properties.
        If _fillThickness + 0.0001 >= nc_h Then
            Form1.MS7.Row = Form1.MS7.Row + 1
        End If

        ' For koleb: the modulus E of the tip layer, t/m2, and b0 of formula (5), 1/m: 1 for
        ' sands, 1.5 for clays and rock, 1.2 for the other soils.
        Form1.MS7.Col = 10
        ne_public = Val(Form1.MS7.Text)
        Form1.MS7.Col = 5
        nb0_public = 1.2
        If Val(Form1.MS7.Text) <= 4 Or Val(Form1.MS7.Text) = 9 Then nb0_public = 1
        If Val(Form1.MS7.Text) = 8 Or Val(Form1.MS7.Text) = 12 Then nb0_public = 1.5

        ' Summary rows. Fd1 is the signed total, and |Fd1| the total of absolute values used for
        ' uplift.
        MS1.Rows = MS1.Rows + 1
        MS1.Row = MS1.Row + 1
        MS1.Col = 3
        MS1.Text = "Fd1:"
        MS1.CellBackColor = ColorTranslator.FromOle(&HC0FFC0)
        MS1.Col = 4
        MS1.Text = Format(_fiValue, "0.0##")
        MS1.CellBackColor = ColorTranslator.FromOle(&HC0FFC0)
        MS1.Col = 6
        MS1.Text = Format(_fiSValue, "0.0##")
        MS1.CellBackColor = ColorTranslator.FromOle(&HC0E0FF)

        MS1.Rows = MS1.Rows + 1
        MS1.Row = MS1.Row + 1
        MS1.Col = 3
        MS1.Text = "|Fd1|:"
        MS1.CellBackColor = ColorTranslator.FromOle(&HC0FFC0)
        MS1.Col = 4
        MS1.Text = Format(_fiValue + 2 * Abs(FiOtr), "0.0##")
        MS1.CellBackColor = ColorTranslator.FromOle(&HC0FFC0)
        MS1.Col = 6
        MS1.Text = Format(_fiSValue + 2 * Abs(FiOtrS), "0.0##")
        MS1.CellBackColor = ColorTranslator.FromOle(&HC0E0FF)

        ' Moves back to the Fd1 row, so K and the averages are written beside it.
        MS1.Row = MS1.Row - 1

        ' Weighted K over Lk. When exactly two K values were met, the two-layer formula replaces
        ' it using (Lk − Ld1)² for the second layer. Example: K1 = 1000 over 1 m, K2 = 500, Lk = 3
        ' gives (1000·1·5 + 500·4)/9 ≈ 777.8. A single value is used directly.
        If nkpar2 <> 0 Then
            nk = nkpar1 / (l0_trans / 2)
        Else
            nk = 0
        End If

        If nkpar4 = -2 Then
            MS1.Col = 7
            MS1.Text = " К(сред.)=" & Format(nk, "0")
        Else
            If nkpar3 <> nkpar4 And nkpar3 >= 0 And nkpar4 >= 0 Then
                nk = (nkpar3 * nld1 * (2 * l0_trans - nld1) + nkpar4 * (l0_trans - nld1) ^ 2) / l0_trans ^ 2
            Else
                nk = nkpar3
            End If
        End If

        ' A K typed into Text2(16) with Option11(0) overrides every computed value.
        If Val(Text2(16).Text) <> 0 And Option11(0).Checked Then nk = Val(Text2(16).Text)

        ' Averages within Lk divide by the counted length minus the excluded top depth from
        ' MenuItem28; with nothing counted they are 0.
        If nkpar2 <> 0 Then
            ny_avg = ny_avg / (nkpar2 - Val(MenuItem28.Text) / 1000)
        Else
            ny_avg = 0
        End If

        MS1.Col = 8
        MS1.Text = " YI(сред.)=" & Format(ny_avg, "0.0###")
        MS1.CellBackColor = Color.White

        If nkpar2 <> 0 Then
            nfi_avg = nfi_avg / (nkpar2 - Val(MenuItem28.Text) / 1000)
        Else
            nfi_avg = 0
        End If

        MS1.Col = 9
        MS1.Text = " ФI(сред.)=" & Format(nfi_avg, "0.0###")
        MS1.CellBackColor = Color.White

        If nkpar2 <> 0 Then
            nc_avg = nc_avg / (nkpar2 - Val(MenuItem28.Text) / 1000)
        Else
            nc_avg = 0
        End If

        MS1.Col = 10
        MS1.Text = " CI(сред.)=" & Format(nc_avg, "0.0###")
        MS1.CellBackColor = Color.White

        If Option4.Checked Then
            MS1.Rows = MS1.Rows + 1
            MS1.Row = MS1.Row + 1
            ' Bored piles also report γ averaged over the whole pile length.
            If _fillThickness <> 0 Then
                nsry_y = nsry_y / _fillThickness
            Else
                nsry_y = 0
            End If
            MS1.Col = 8
            MS1.Text = " YI_(ср.)=" & Format(nsry_y, "0.0###")
        End If

        If irasfd = 0 Then ReportText = ReportText & NewLine & "Таблица 2 расчета несущей способности сваи по боковой поверхности :" & NewLine & NewLine & NewLine

        If nhotri > 0 Then
            If irasfd = 0 Then ReportText = ReportText & "Отрицательные силы трения учтены до глубины " & Format(nhotri, "0.0##") & "м" & NewLine
        End If

        If irasfd = 0 Then ReportText = ReportText & "Значения Fi получены из формулы (8) Fi = u*Ycf*fi*hi" & NewLine & NewLine
        If irasfd = 0 Then ReportText = ReportText & "Значения fi приняты по таблице 2 СНиП 2.02.03-85" & NewLine
        If irasfd = 0 Then ReportText = ReportText & "Средневзвешенные значения YI(сред.), ФI(сред.), CI(сред.)" & NewLine
        If irasfd = 0 Then ReportText = ReportText & "вычислены в пределах глубины Lk" & NewLine

        ' For bored piles the tip layer's γ and φ are kept in nsry_y1 and _srfF1Value, and column
        ' 17 "Да" sets iprosad.
        If Option4.Checked Then
            If irasfd = 0 Then ReportText = ReportText & "YI_(ср.) - средневзвешенное значение по всей длине сваи" & NewLine
            Form1.MS7.Col = 6
            nsry_y1 = Val(Form1.MS7.Text)
            Form1.MS7.Col = 7
            _srfF1Value = Val(Form1.MS7.Text)
            If irasfd = 0 Then ReportText = ReportText & "Значение удельного веса грунта в основании сваи YI'_ = " & Format(nsry_y1, "0.0###") & "т/м3" & NewLine
            If irasfd = 0 Then ReportText = ReportText & "Значение угла вн.трения грунта в основании сваи ФI'_ = " & Format(_srfF1Value, "0.0###") & "(градусы)" & NewLine
            Form1.MS7.Col = 17
            If Form1.MS7.Text = "Да" Then
                iprosad = 1
            Else
                iprosad = 0
            End If
        End If

        If isDenseReport = 1 Then
            If irasfd = 0 Then ReportText = ReportText & "Для плотных песчаных грунтов значения fi были увеличены на 30% " & NewLine
            If irasfd = 0 Then ReportText = ReportText & "согласно примечанию 3 к таблице 2 СНиП 2.02.03-85" & NewLine
            If irasfd = 0 Then ReportText = ReportText & "Для плотных песчаных грунтов значения K были увеличены на 30% " & NewLine
            If irasfd = 0 Then ReportText = ReportText & "согласно примечанию 2 к таблице 1 приложения1 СНиП 2.02.03-85" & NewLine
        End If

        If isLooseReport = 1 Then
            If irasfd = 0 Then ReportText = ReportText & "Для рыхлых песчаных грунтов принимаем значения fi = 0" & NewLine
        End If

        If isIlReport = 1 Then
            If irasfd = 0 Then ReportText = ReportText & "Для пылевато-глинистых грунтов с IL>1 принимаем значения fi = 0" & NewLine
        End If

        If isLoamReport = 1 Then
            If irasfd = 0 Then ReportText = ReportText & "Для супесей (суглинков) с коэф. пористости е < 0.5 значения fi были  " & NewLine
            If irasfd = 0 Then ReportText = ReportText & "увеличены на 15% согласно примечанию 4 к таблице 2 СНиП 2.02.03-85" & NewLine
        End If

        If isClayReport = 1 Then
            If irasfd = 0 Then ReportText = ReportText & "Для глин с коэф. пористости е < 0.6 значения fi были  " & NewLine
            If irasfd = 0 Then ReportText = ReportText & "увеличены на 15% согласно примечанию 4 к таблице 2 СНиП 2.02.03-85" & NewLine
        End If

        If isLoessDepth = 1 Then
            If irasfd = 0 Then ReportText = ReportText & "Для лессовых пылевато-глинистых грунтов при расчетной глубине" & NewLine
            If irasfd = 0 Then ReportText = ReportText & "погружения сваи более 5м принято значения fi как для глубины 5м " & NewLine
            If irasfd = 0 Then ReportText = ReportText & "согласно примечанию 1 к п.4.2 СНиП 2.02.03-85" & NewLine
        End If

        ktext = ""
        ktext = ktext & NewLine & "<< Расчет значения коэффициента К >>" & NewLine & NewLine

        nd = Val(Text2(3).Text) / 1000

        ' Conventional width bp: d + 1 for bored piles of 0.8 m or more, otherwise 1.5·d + 0.5.
        ' Example: d = 0.3 gives 0.95 m.
        If nd >= 0.8 And Option4.Checked Then
            ny_ch = nd + 1
            ktext = ktext & "Условная ширина сваи bp = d + 1 = " & Format(ny_ch, "0.0##") & "м" & NewLine
        Else
            ny_ch = nd * 1.5 + 0.5
            ktext = ktext & "Условная ширина сваи bp = 1.5*d + 0.5 = " & Format(ny_ch, "0.0##") & "м" & NewLine
        End If

        ktext = ktext & "Коэффициент условий работы Yc = 3 (одностадийный расчет)" & NewLine

        ApplyPressureSelection()

        ktext = ktext & "Модуль упругости бетона сваи Е = " & Text2(32).Text & "т/м2" & NewLine

        ' Moment of inertia: d⁴/12 for square driven piles (0.3 m gives 0.000675 m⁴), π·d⁴/64 for
        ' round ones.
        If Option2.Checked Then
            _iValue = nd ^ 4 / 12
            ktext = ktext & "Момент инерции поперечного сечения сваи I = (d^4)/12 = " & Format(_iValue, "0.0##############") & "м4" & NewLine
        Else
            _iValue = 3.1415 * nd ^ 4 / 64
            ktext = ktext & "Момент инерции поперечного сечения сваи I = Pi*(d^4)/64 = " & Format(_iValue, "0.0###########") & "м4" & NewLine
        End If

        ' K = 0 records status 24 unless an earlier status was set; the table lookup below may
        ' turn it into 25.
        If nk = 0 And info = 0 Then
            info = 24
            info2 = 24
        End If

        If Val(Text2(16).Text) <> 0 And Option11(0).Checked Then
            ktext = ktext & "Заданное значение коэффициента пропорциональности K = " & Format(nk, "0.0##") & NewLine
        Else
            ktext = ktext & "Значение коэффициента пропорциональности К вычисляем в пределах" & NewLine
            ktext = ktext & "глубины Lk. Значение Lk вычисляем по формуле (Д.4) СП 50-102-2003: " & NewLine

            If Val(Text2(16).Text) > 0 And Option11(1).Checked Then
                ktext = ktext & "Lk = 3.5*d+1.5 = " & Format(l0_trans - Val(Text2(16).Text), "0.0##") & "м" & NewLine
            Else
                ktext = ktext & "Lk = 3.5*d+1.5 = " & Format(l0_trans, "0.0##") & "м" & NewLine
            End If

            If Val(Text2(16).Text) > 0 And Option11(1).Checked Then
                ktext = ktext & "Увеличиваем значение Lk на заданную величину " & Text2(16).Text & "м" & NewLine
                ktext = ktext & "Окончательно принимаем Lk = " & Format(l0_trans, "0.0##") & "м" & NewLine
            End If

            If nkpar3 <> nkpar4 And nkpar4 <> -2 And nkpar4 >= 0 Then
                ktext = ktext & "В пределах толщи Lk встречено два значения коэффициента K:" & NewLine
                ktext = ktext & "K1 = " & Format(nkpar3, "0") & " толщина слоя Ld1 = " & Format(nld1, "0.0##") & "м" & NewLine
                ktext = ktext & "K2 = " & Format(nkpar4, "0") & " толщина слоя Ld2 = " & Format(nld2, "0.0##") & "м" & NewLine
                ktext = ktext & "Значение коэффициента К вычисляем по формуле (Д.5) СП 50-102-2003:" & NewLine
                ktext = ktext & "K = (K1*Ld1*(2*Lk-Ld1)+K2*Ld2^2)/Lk^2 = " & Format(nk, "0.0##") & NewLine
            Else
                ktext = ktext & "Средневзвешенное значение коэффициента пропорциональности K = " & Format(nk, "0.0##") & NewLine
            End If
        End If

        ' A zero K is replaced by a tiny value, so Ae stays positive and the divisions by Ae below
        ' stay finite.
        If nk = 0 Then nk = 1.0E-15F

        ktext = ktext & "Коэффициент деформации вычисляем по формуле (11) приложения 1: " & NewLine

        ' Ae = (K·bp/(3·E·I))^(1/5). Example: K = 1000, bp = 0.95, E = 3·10⁶ t/m² and I = 0.000675
        ' give (950/6075)^0.2 ≈ 0.69 1/m.
        _aeValue = (nk * ny_ch / (3 * i_Text2_32_Text * _iValue)) ^ 0.2

        ' For koleb: Ae, I, the pile's E in kPa, and the support of the tip: 1 on rock (itsv 1
        ' and 4), 2 entering rock by 0.5 m or more (itsv 3), 0 otherwise.
        nae_public = _aeValue
        ni_public = _iValue
        ieb_public = i_Text2_32_Text * 9.80665
        itsv_public_fom = 0
        If itsv = 1 Or itsv = 4 Then itsv_public_fom = 1
        If itsv = 3 Then itsv_public_fom = 2

        ktext = ktext & "Ae = (K*bp/(Yc*E*I))^(1/5) = " & Format(_aeValue, "0.0#####") & " (1/м)" & NewLine

        ktext = ktext & "Приведенную длину сваи вычисляем по формуле (7) приложения 1: " & NewLine

        ' Reduced length L1 = embedded length × Ae; 7.5 m at Ae 0.69 gives about 5.2, so Yeq3 = 1.
        _loadValue = (_designLoad - Val(BoreholeForm.Text10.Text)) * _aeValue

        ktext = ktext & "L1 = (hсв-L0)*Ae = " & Format(_loadValue, "0.0##") & NewLine

        If _loadValue >= 3 Then
            _seismicFactor3 = 1
            If ises1 <> 6 Then ktext = ktext & "При L1>=3 принимаем коэффициент условий работы Yeq3 = 1 " & NewLine
        Else
            If ises1 <> 6 Then ktext = ktext & "При L1<3 принимаем коэффициент условий работы Yeq3 = 0.9 " & NewLine
            _seismicFactor3 = 0.9
        End If

        ' End-bearing piles skip the tip-resistance table and go straight to the totals.
        If itsv <> 0 Then GoTo L17

        ' en becomes the first NdsvTable2 row (1 to 10) at or below the tip design depth; it is 11
        ' when the tip lies deeper.
        For en = 1 To 10
            If NdsvTable2(en, 1) >= _hrValue Then Exit For
        Next

        Form1.MS7.Col = 5

        _iValue1 = 0

        ' Sands use NdsvTable1 (_pileIndex2 1). Codes 1 and 9 choose column 2, 3 or 4 by the grain
        ' label in column 11; peat uses 3, code 2 uses 5, and codes 3 and 4 use 6.
        If Val(Form1.MS7.Text) = 1 Or Val(Form1.MS7.Text) = 9 Then
            Form1.MS7.Col = 11
            If Form1.MS7.Text = "гравелист." Then
                _iValue1 = 2
                _iValue2 = 2
                _pileIndex2 = 1
            End If
            If Form1.MS7.Text = "крупный" Then
                _iValue1 = 3
                _iValue2 = 3
                _pileIndex2 = 1
            End If
            If Form1.MS7.Text = "ср.крупности" Then
                _iValue1 = 4
                _iValue2 = 4
                _pileIndex2 = 1
            End If
        End If

        If Val(Form1.MS7.Text) = 15 Then
            _iValue1 = 3
            _iValue2 = 3
            _pileIndex2 = 1
        End If

        If _iValue1 = 0 Then
            Form1.MS7.Col = 5
            If Val(Form1.MS7.Text) = 2 Then
                _iValue1 = 5
                _iValue2 = 5
                _pileIndex2 = 1
            End If
            If Val(Form1.MS7.Text) = 3 Or Val(Form1.MS7.Text) = 4 Then
                _iValue1 = 6
                _iValue2 = 6
                _pileIndex2 = 1
            End If
        End If

        ' Yeq1 for sand tips: 1 at seismicity 6, −1 for loose sand, otherwise from plotn.
        If _iValue1 <> 0 Then
            Form1.MS7.Col = 13
            If ises1 = 6 Then
                _seismicFactor1 = 1
                GoTo L9
            End If
            If Form1.MS7.Text = "рыхлый" Then
                _seismicFactor1 = -1
                GoTo L9
            End If
            plotn()
        End If

        ' Yeq1 for other tips: 1 at seismicity 6; otherwise pses2 runs, and a cell value above 0.5
        ' makes Yeq1 zero.
        If _iValue1 = 0 Then
            If ises1 = 6 Then
                _seismicFactor1 = 1
            Else
                pses2()
                If Val(Form1.MS7.Text) > 0.5 Then
                    _seismicFactor1 = 0
                End If
            End If
        End If

L9:
        If _iValue1 = 0 Then
            Form1.MS7.Col = 5
            ' Code 10 with column 14 at most 4 and column 15 under 0.8 is read as medium silty
            ' sand: NdsvTable1 column 6, with _pileIndex2 3 marking the case.
            If Val(Form1.MS7.Text) = 10 Then
                Form1.MS7.Col = 14
                en_l = Val(Form1.MS7.Text)
                Form1.MS7.Col = 15
                en_ip = Val(Form1.MS7.Text)
                If en_l <= 4 And en_ip < 0.8 Then
                    If irasfd = 0 Then ReportText = ReportText & NewLine & "Для супеси с числом пластичности Ip <= 4 и " & NewLine
                    If irasfd = 0 Then ReportText = ReportText & "коэффициентом пористости e < 0.8 значение R под " & NewLine
                    If irasfd = 0 Then ReportText = ReportText & "нижним концом сваи определяем как для пылеватых" & NewLine
                    If irasfd = 0 Then ReportText = ReportText & "песков средней плотности (примечание 7 таблицы 1)" & NewLine
                    _pileIndex2 = 3
                    _iValue1 = 6
                    _iValue2 = 6
                    GoTo L10
                End If
            End If

            ' Clay tips use NdsvTable2, with a column pair chosen by IL in steps of 0.1. IL ≤ 0
            ' gives column 2, 0.6 or more gives 8, and between them neighbours are blended.
            ' Example: IL 0.35 gives columns 5 and 6 with nfrac 0.5. An IL exactly on a step
            ' matches two ranges, and both give the same value.
            _pileIndex2 = 2

            Form1.MS7.Col = 12

            If Val(Form1.MS7.Text) <= 0 Then
                _iValue1 = 2
                _iValue2 = 2
                nfrac = 0
            End If

            If Val(Form1.MS7.Text) >= 0 And Val(Form1.MS7.Text) <= 0.1 Then
                _iValue1 = 2
                _iValue2 = 3
                nfrac = Val(Form1.MS7.Text) / (0.1 - 0)
            End If

            If Val(Form1.MS7.Text) >= 0.1 And Val(Form1.MS7.Text) <= 0.2 Then
                _iValue1 = 3
                _iValue2 = 4
                nfrac = (Val(Form1.MS7.Text) - 0.1) / (0.2 - 0.1)
            End If

            If Val(Form1.MS7.Text) >= 0.2 And Val(Form1.MS7.Text) <= 0.3 Then
                _iValue1 = 4
                _iValue2 = 5
                nfrac = (Val(Form1.MS7.Text) - 0.2) / (0.3 - 0.2)
            End If

            If Val(Form1.MS7.Text) >= 0.3 And Val(Form1.MS7.Text) <= 0.4 Then
                _iValue1 = 5
                _iValue2 = 6
                nfrac = (Val(Form1.MS7.Text) - 0.3) / (0.4 - 0.3)
            End If

            If Val(Form1.MS7.Text) >= 0.4 And Val(Form1.MS7.Text) <= 0.5 Then
                _iValue1 = 6
                _iValue2 = 7
                nfrac = (Val(Form1.MS7.Text) - 0.4) / (0.5 - 0.4)
            End If

            If Val(Form1.MS7.Text) >= 0.5 And Val(Form1.MS7.Text) <= 0.6 Then
                _iValue1 = 7
                _iValue2 = 8
                nfrac = (Val(Form1.MS7.Text) - 0.5) / (0.6 - 0.5)
            End If

            If Val(Form1.MS7.Text) >= 0.6 Then
                _iValue1 = 8
                _iValue2 = 8
                nfrac = 0
            End If

            Form1.MS7.Col = 5

            ' A loess tip deeper than 5 m uses row 3 of NdsvTable2 unchanged, because en is forced
            ' to 3 and nlfrac to 1.
            If Val(Form1.MS7.Text) = 13 And _hrValue > 5 Then
                en = 3
                isLoessTip = 1
                If isLoessTip = 1 Then
                    If irasfd = 0 Then ReportText = ReportText & NewLine & "Для лессовых пылевато-глинистых грунтов при расчетной " & NewLine
                    If irasfd = 0 Then ReportText = ReportText & "глубине погружения сваи более 5м значения R под " & NewLine
                    If irasfd = 0 Then ReportText = ReportText & "нижним концом сваи принято как для глубины 5м " & NewLine
                    If irasfd = 0 Then ReportText = ReportText & "согласно примечанию 1 к п.4.2 СНиП 2.02.03-85" & NewLine
                End If
            End If
        End If

' Same two-step interpolation as for friction, but at the tip design depth with no mid-depth
' offset. When en is 11 both rows become row 10.
L10:
        If _pileIndex2 = 1 Or _pileIndex2 = 3 Then
            ntab1 = NdsvTable1(en - 1, 1)
            If en = 11 Then ntab1 = NdsvTable1(10, 1)
            If en <> 11 Then
                ntab2 = NdsvTable1(en, 1)
            End If
            If en = 11 Then ntab2 = NdsvTable1(10, 1)

            nl1 = _hrValue
            If nl1 < 0 Then nl1 = 0

            If ntab1 <> ntab2 Then
                nlfrac = (nl1 - ntab1) / (ntab2 - ntab1)
            Else
                nlfrac = 0
            End If

            ntab1 = NdsvTable1(en - 1, CInt(_iValue1))
            If en = 11 Then ntab1 = NdsvTable1(10, CInt(_iValue1))
            If en <> 11 Then
                ntab2 = NdsvTable1(en, CInt(_iValue1))
            End If
            If en = 11 Then ntab2 = NdsvTable1(10, CInt(_iValue1))

            nksv3 = ntab1 + nlfrac * (ntab2 - ntab1)

            ntab1 = NdsvTable1(en - 1, CInt(_iValue2))
            If en = 11 Then ntab1 = NdsvTable1(10, CInt(_iValue2))
            If en <> 11 Then
                ntab2 = NdsvTable1(en, CInt(_iValue2))
            End If
            If en = 11 Then ntab2 = NdsvTable1(10, CInt(_iValue2))

            ni_n = ntab1 + nlfrac * (ntab2 - ntab1)

            _kfValue = nksv3 + (ni_n - nksv3) * nfrac
        Else
            ntab1 = NdsvTable2(en - 1, 1)
            If en = 11 Then ntab1 = NdsvTable2(10, 1)
            If en <> 11 Then
                ntab2 = NdsvTable2(en, 1)
            End If
            If en = 11 Then ntab2 = NdsvTable2(10, 1)

            nl1 = _hrValue
            If nl1 < 0 Then nl1 = 0

            If ntab1 <> ntab2 Then
                nlfrac = (nl1 - ntab1) / (ntab2 - ntab1)
                If isLoessTip = 1 Then nlfrac = 1
            Else
                nlfrac = 0
            End If

            ntab1 = NdsvTable2(en - 1, CInt(_iValue1))
            If en = 11 Then ntab1 = NdsvTable2(10, CInt(_iValue1))
            If en <> 11 Then
                ntab2 = NdsvTable2(en, CInt(_iValue1))
            End If
            If en = 11 Then ntab2 = NdsvTable2(10, CInt(_iValue1))

            nksv3 = ntab1 + nlfrac * (ntab2 - ntab1)

            ntab1 = NdsvTable2(en - 1, CInt(_iValue2))
            If en = 11 Then ntab1 = NdsvTable2(10, CInt(_iValue2))
            If en <> 11 Then
                ntab2 = NdsvTable2(en, CInt(_iValue2))
            End If
            If en = 11 Then ntab2 = NdsvTable2(10, CInt(_iValue2))

            ni_n = ntab1 + nlfrac * (ntab2 - ntab1)

            _kfValue = nksv3 + (ni_n - nksv3) * nfrac
        End If

        Form1.MS7.Col = 12

        ' Seismic rules for the tip: clay with IL above 0.5, loose saturated sand, or medium
        ' saturated sand with embedment under 8 m set R to 0 with info 11 to 15. nhd = 0 limits
        ' these checks to the first pass.
        If Val(Form1.MS7.Text) > 0.5 And _pileIndex2 = 2 And nhd = 0 And ises1 <> 6 Then
            If irasfd = 0 Then MsgBox("Внимание! Согласно требований п.11.10 СНиП 2.02.03-85 при сейсмике не допускается опирание свай на пылевато-глинистые " &
                            "грунты с IL>0.5.", vbCritical, "Опирание свай")
            _kfValue = 0
            info = 11
        Else
            Form1.MS7.Col = 13

            If Form1.MS7.Text = "рыхлый" And _pileIndex2 = 1 And nhd = 0 And ises1 <> 6 Then
                Form1.MS7.Col = 5
                If Val(Form1.MS7.Text) = 4 Then
                    If irasfd = 0 Then MsgBox("Внимание! Согласно требований п.11.10 СНиП 2.02.03-85 при сейсмике не допускается опирание свай на рыхлые водонасыщенные " &
                                    "песчаные грунты.", vbCritical, "Опирание свай")
                    _kfValue = 0
                    info = 12
                    GoTo L16
                End If

                Form1.MS7.Col = 16

                If Form1.MS7.Text = "насыщен" Then
                    If irasfd = 0 Then MsgBox("Внимание! Согласно требований п.11.10 СНиП 2.02.03-85 при сейсмике не допускается опирание свай на рыхлые водонасыщенные " &
                                    "песчаные грунты.", vbCritical, "Опирание свай")
                    _kfValue = 0
                    info = 13
                    GoTo L16
                End If
            End If

            Form1.MS7.Col = 13

            If Not (Form1.MS7.Text = "сред.плотн." And _pileIndex2 = 1 And nhd = 0 And ises1 <> 6 _
                And _designLoad - Val(BoreholeForm.Text10.Text) < 8) Then GoTo L14

            Form1.MS7.Col = 5

            If Val(Form1.MS7.Text) = 4 Then
                If irasfd = 0 Then MsgBox("Внимание! Согласно требований п.11.11 СНиП 2.02.03-85 при сейсмике заглубление " &
                                "сваи в грунт с опиранием на водонасыщенные песчаные грунты средней плотности " &
                                "должно быть не менее 8м.", vbCritical, "Заглубление свай")
                _kfValue = 0
                info = 14
            Else
                Form1.MS7.Col = 16

                If Form1.MS7.Text <> "насыщен" Then GoTo L14

                If irasfd = 0 Then MsgBox("Внимание! Согласно требований п.11.11 СНиП 2.02.03-85 при сейсмике заглубление " &
                                "сваи в грунт с опиранием на водонасыщенные песчаные грунты средней плотности " &
                                "должно быть не менее 8м.", vbCritical, "Заглубление свай")
                _kfValue = 0
                info = 15
            End If
        End If

        GoTo L16

L14:
        Form1.MS7.Col = 13

        ' Driven piles on loose sand or on clay with IL above 0.6 get R = 0 with info 16 or 17,
        ' and the report defers to static tests.
        If Form1.MS7.Text = "рыхлый" And _pileIndex2 = 1 And Option2.Checked Then
            If Option2.Checked And irasfd = 0 Then MsgBox("Внимание! Согласно требований п.4.3 для забивных свай, опирающихся нижним концом " &
                            "на рыхлые песчаные грунты, несущую способность следует определять " &
                            "по результатам статических испытаний свай.", vbInformation, "Рыхлые пески")
            _kfValue = 0
            info = 16
            If irasfd = 0 Then ReportText = ReportText & "При опирании сваи на рыхлые песчаные грунты " & NewLine
            If irasfd = 0 Then ReportText = ReportText & "принимаем значение R = 0" & NewLine
        Else
            Form1.MS7.Col = 12

            If Val(Form1.MS7.Text) > 0.6 And _pileIndex2 = 2 And Option2.Checked Then
                If Option2.Checked And irasfd = 0 Then MsgBox("Внимание! Согласно требований п.4.3 для забивных свай, опирающихся " &
                                "нижним концом на пылевато-глинистые грунты с IL>0.6, " &
                                "несущую способность следует определять по результатам статических " &
                                "испытаний свай.", vbInformation, "Пылевато-глинистые грунты")
                _kfValue = 0
                info = 17
                If irasfd = 0 Then ReportText = ReportText & "При опирании сваи на пылевато-глинистые грунты с IL>0.6" & NewLine
                If irasfd = 0 Then ReportText = ReportText & "принимаем значение R = 0" & NewLine
            Else
                Form1.MS7.Col = 5

                If Val(Form1.MS7.Text) = 15 Then
                    _kfValue = 0
                    If irasfd = 0 Then ReportText = ReportText & "При опирании сваи на торф принимаем значение R = 0" & NewLine
                Else
                    ' Peat, or a tip design depth under 3 m, gives R = 0 without a status code.
                    If _hrValue < 3 Then
                        _kfValue = 0
                        If irasfd = 0 Then ReportText = ReportText & "При расчетной глубине погружения менее 3м" & NewLine
                        If irasfd = 0 Then ReportText = ReportText & "принимаем значение R = 0" & NewLine
                    Else
                        ' Bored piles on clay do not report the table R here.
                        If _pileIndex2 <> 1 And Option4.Checked Then
                        Else
                            If irasfd = 0 Then ReportText = ReportText & NewLine & "Значение расчетного сопротивление грунта под нижним " & NewLine
                            If irasfd = 0 Then ReportText = ReportText & "концом сваи R по таблице 1: R = " & Format(_kfValue, "0.0##") & "т/м2" & NewLine
                        End If

                        If _pileIndex2 = 3 Then
                        Else
                            ' Driven piles with MenuItem10 checked skip the dense-sand increase
                            ' and go to rasbur.
                            If Option2.Checked And MenuItem10.Checked Then GoTo L15

                            Form1.MS7.Col = 13

                            ' A dense sand tip raises R by 100% when density came from static
                            ' sounding (Option6(0)), otherwise by 60%. The result is capped at
                            ' 2039.432 t/m², reported as 20000 kPa; the medium silty-sand case
                            ' skips this step.
                            If Form1.MS7.Text = "плотный" Then
                                If Option6(0).Checked Then
                                    _kfValue = _kfValue * 2
                                    If irasfd = 0 Then ReportText = ReportText & "Степень плотности грунта определена по данным статического" & NewLine
                                    If irasfd = 0 Then ReportText = ReportText & " зондирования, увеличиваем значение R на 100%: " &
                                                                "R=R*2= " & Format(_kfValue, "0.0##") & "т/м2" & NewLine
                                Else
                                    _kfValue = _kfValue * 1.6
                                    If irasfd = 0 Then ReportText = ReportText & "Для плотных песчаных грунтов увеличиваем значение R на 60%: " &
                                                                "R=R*1.6= " & Format(_kfValue, "0.0##") & "т/м2" & NewLine
                                End If

                                If _kfValue > 2039.4320100274795 Then
                                    _kfValue = 2039.432
                                    If irasfd = 0 Then ReportText = ReportText & "Принимаем R <= 20000кПа, R = " & Format(_kfValue, "0.0##") & "т/м2" & NewLine
                                End If
                            End If
                        End If

L15:
                        _i33Value = nfrac
                        rasbur()
                    End If
                End If
            End If
        End If

L16:
        ' Fd2 = R·A. Example: R = 350 t/m² on 0.09 m² gives 31.5 t.
        nforce = _kfValue * naplo

        If Option2.Checked Then
            If irasfd = 0 Then ReportText = ReportText & "Несущая способность сваи под нижним концом по формуле (8) :" & NewLine
        Else
            If irasfd = 0 Then ReportText = ReportText & "Несущая способность сваи под нижним концом по формуле (11) :" & NewLine
        End If

        If irasfd = 0 Then ReportText = ReportText & "Fd2 = Ycr*A*R = " & Format(nforce, "0.0##") & "т" & NewLine

        nkprnleq = nforce

        If ises1 <> 6 Then
            If irasfd = 0 Then ReportText = ReportText & "Fd2,eq = Ycr*A*R*Yeq1*Yeq4*Yeq3 = " & Format(nforce * _seismicFactor1 * _yEqValue4 * _seismicFactor3, "0.0##") &
                "т (сейсмика)" & NewLine
        End If

        ' Fd2,eq = Fd2·Yeq1·Yeq4·Yeq3; it never exceeds Fd2.
        nkprnleq1 = nforce * _seismicFactor1 * _yEqValue4 * _seismicFactor3

        If nkprnleq1 > nkprnleq Then
            If ises1 <> 6 Then
                If irasfd = 0 Then ReportText = ReportText & "При Fd2,eq > Fd2 принимаем Fd2,eq = Fd2" & NewLine
            End If
            nkprnleq1 = nkprnleq
        End If

L17:
        ' _fdEqValue is Fd1,eq already multiplied by Yeq4. It is later replaced by Fd1 when Fd,eq
        ' is capped.
        _fdValue1 = _fiValue
        _fdEqValue = _fiSValue * _yEqValue4

        ' For friction piles, Fd = Yc·(Fd1 + Fd2) goes into Text2(1); example: 20 + 31.5 with Yc 1
        ' gives 51.5 t. Fd,eq goes into Text2(6), is capped at Fd, and both text values are
        ' floored at 0. End-bearing piles keep the Text2(1) value already there.
        If itsv <> 0 Then
        Else
            If irasfd = 0 Then ReportText = ReportText & NewLine & "Итого несущая способность по грунту висячей сваи:" & NewLine
            If irasfd = 0 Then ReportText = ReportText & "Fd = Yc*(Fd1+Fd2) = " & Format((_fdValue1 + nkprnleq) * _temperatureCoefficient, "0.0##") & "т" & NewLine

            Text2(1).Text = Format((_fdValue1 + nkprnleq) * _temperatureCoefficient, "0.0##")

            If Val(Text2(1).Text) < 0 Then
                If irasfd = 0 Then ReportText = ReportText & NewLine & "При Fd < 0 принимаем Fd = 0" & NewLine
                Text2(1).Text = "0"
            End If

            If ises1 <> 6 Then
                If irasfd = 0 Then ReportText = ReportText & "Fd,eq = Yc*(Fd1,eq*Yeq4 + Fd2,eq) = " & Format((_fdEqValue + nkprnleq1) * _temperatureCoefficient, "0.0##") & "т" & NewLine
            End If

            If (_fdEqValue + nkprnleq1) * _temperatureCoefficient <= (_fiValue + nkprnleq) * _temperatureCoefficient Then
                Text2(6).Text = Format((_fdEqValue + nkprnleq1) * _temperatureCoefficient, "0.0##")
                If ises1 = 6 Then Text2(6).Text = Text2(1).Text
            Else
                If ises1 <> 6 Then
                    If irasfd = 0 Then ReportText = ReportText & "При Fd,eq > Fd принимаем Fd,eq = Fd" & NewLine
                End If
                Text2(6).Text = Text2(1).Text
                _fdEqValue = _fdValue1
            End If

            If ises1 <> 6 Then
                If Val(Text2(6).Text) < 0 Then
                    If irasfd = 0 Then ReportText = ReportText & NewLine & "При Fd,eq < 0 принимаем Fd,eq = 0" & NewLine
                    Text2(6).Text = "0"
                End If
            End If
        End If

        If _designLoad > 5 And (dsyss <> Val(SysText99) And dsyss + 1 <> Val(SysText99) And dsyss - 1 <> Val(SysText99)) Then GoTo L14

        If irasfd = 0 Then ReportText = ReportText & NewLine & "<< Расчет несущей способности сваи по грунту на отрыв >>" & NewLine

        ' Uplift: Yc is 0.6 for embedment under 4 m, else 0.8. Fdu = Yc·|Fd1|, using the absolute
        ' sum; example: |Fd1| = 13 at 0.8 gives 10.4 t. Fdu,eq is capped at Fdu.
        If _designLoad - Val(BoreholeForm.Text10.Text) < 4 Then
            If irasfd = 0 Then ReportText = ReportText & NewLine & "Коэффициент условий работы сваи в грунте Yc = 0.6" & NewLine
            nyc_n = 0.6
        Else
            If irasfd = 0 Then ReportText = ReportText & NewLine & "Коэффициент условий работы сваи в грунте Yc = 0.8" & NewLine
            nyc_n = 0.8
        End If

        nfdu = (_fdValue1 + 2 * Abs(FiOtr)) * nyc_n
        nfdueq = (_fdEqValue + 2 * Abs(FiOtrS)) * nyc_n

        If irasfd = 0 Then ReportText = ReportText & "Значение Fdu вычисляем по формуле (10):" & NewLine
        If irasfd = 0 Then ReportText = ReportText & "Fdu = Yc*|Fd1| = " & Format(nfdu, "0.0##") & "т" & NewLine

        If ises1 <> 6 Then
            If irasfd = 0 Then ReportText = ReportText & "Fdu,eq = Yc*|Fd1,eq|*Yeq4 = " & Format(nfdueq, "0.0##") & "т" & NewLine
        End If

        Text2(0).Text = Format(nfdu, "0.0##")

        If nfdueq <= nfdu Then
            Text2(7).Text = Format(nfdueq, "0.0##")
            If ises1 = 6 Then Text2(7).Text = Text2(0).Text
        Else
            If ises1 <> 6 Then
                If irasfd = 0 Then ReportText = ReportText & "При Fdu,eq > Fdu принимаем Fdu,eq = Fdu" & NewLine
            End If
            Text2(7).Text = Text2(0).Text
            nfdueq = nfdu
        End If

        ' The K and Ae section built earlier in ktext is placed after the uplift part of the
        ' report.
        If irasfd = 0 Then ReportText = ReportText & ktext

        ' Seismicity 6 skips the seismic section and the hd pass and goes to the force diagrams.
        If ises1 = 6 Then GoTo L25

        If irasfd = 0 Then ReportText = ReportText & NewLine & "<< Учет сейсмических условий >>" & NewLine & NewLine

        If itsv = 0 Then
            If irasfd = 0 Then ReportText = ReportText & "Значения коэффициентов Yeq1 и Yeq2 приняты по таблице 12.1 СП 24.13330.2011" & NewLine
        Else
            If irasfd = 0 Then ReportText = ReportText & "Значения коэффициента Yeq2 по таблице 12.1 СП 24.13330.2011" & NewLine
        End If

        If itsv = 0 Then
            If irasfd = 0 Then ReportText = ReportText & "Коэффициент условий работы грунта основания Yeq1 = " &
                Format(_seismicFactor1, "0.0##") & NewLine
        End If

        If irasfd = 0 Then ReportText = ReportText & "Коэффициент, учитывающий повторяемость Yeq4 = " &
            Format(_yEqValue4, "0.0##") & NewLine

        If _designLoad > 5 And (dsysss <> Val(SysText999) And dsysss + 1 <> Val(SysText999) And dsysss - 1 <> Val(SysText999)) Then GoTo L0

        If _designLoad > 5 And (dsysss <> Val(SysText999) And dsyss + 1 <> Val(SysText99) And dsysss - 1 <> Val(SysText999)) Then GoTo L0

        ' End-bearing piles other than itsv 6 take Fd,eq = Fd·Yeq3, read back from Text2(1).
        If _seismicFactor3 < 1 And itsv <> 0 And itsv <> 6 Then
            n_nd1_ = Val(Text2(1).Text) * _seismicFactor3
            Text2(6).Text = Format(n_nd1_, "0.0##")
            If ises1 = 6 Then Text2(6).Text = Text2(1).Text
            If irasfd = 0 Then ReportText = ReportText & "Вычисляем значение Fd,eq = Fd*Yeq3 = " & Format(n_nd1_, "0.0##") & NewLine
        End If

        If _seismicFactor3 = 1 And itsv <> 0 And itsv <> 6 Then
            n_nd1_ = Val(Text2(1).Text) * _seismicFactor3
            Text2(6).Text = Format(n_nd1_, "0.0##")
            If ises1 = 6 Then Text2(6).Text = Text2(1).Text
            If irasfd = 0 Then ReportText = ReportText & "Для сваи-стойки при Yeq3=1 принимаем значение Fd,eq = Fd = " & Format(n_nd1_, "0.0##") & NewLine
        End If

        ' itsv 6 takes Yeq1 by seismicity and pile kind: 1 up to 7 points, 0.95 at 8, and 0.9
        ' (driven) or 0.85 (bored) at 9. Then Fd,eq = Fd·Yeq1·Yeq3·Yeq4.
        If itsv = 6 Then
            If Option2.Checked And ises1 = 6 Then _seismicFactor1 = 1
            If Option2.Checked And ises1 = 7 Then _seismicFactor1 = 1
            If Option2.Checked And ises1 = 8 Then _seismicFactor1 = 0.95
            If Option2.Checked And ises1 = 9 Then _seismicFactor1 = 0.9
            If Option4.Checked And ises1 = 6 Then _seismicFactor1 = 1
            If Option4.Checked And ises1 = 7 Then _seismicFactor1 = 1
            If Option4.Checked And ises1 = 8 Then _seismicFactor1 = 0.95
            If Option4.Checked And ises1 = 9 Then _seismicFactor1 = 0.85

            If irasfd = 0 Then ReportText = ReportText & "Коэффициент условий работы грунта основания Yeq1 = " &
                Format(_seismicFactor1, "0.0##") & NewLine
            If irasfd = 0 Then ReportText = ReportText & "Значения коэффициента Yeq1 по таблице 12.1 СП 24.13330.2011" & NewLine

            n_nd1_ = Val(Text2(1).Text) * _seismicFactor1 * _seismicFactor3 * _yEqValue4
            Text2(6).Text = Format(n_nd1_, "0.0##")
            If ises1 = 6 Then Text2(6).Text = Text2(1).Text
            If irasfd = 0 Then ReportText = ReportText & "Вычисляем значение Fd,eq = Fd*Yeq1*Yeq3*Yeq4 = " & Format(n_nd1_, "0.0##") & NewLine
        End If

        If irasfd = 0 Then ReportText = ReportText & NewLine & "<< Вычисление глубины hd, до которой не учитывается" & NewLine
        If irasfd = 0 Then ReportText = ReportText & "сопротивление грунта по боковой поверхности сваи >>" & NewLine
        If irasfd = 0 Then ReportText = ReportText & NewLine & "Расчетное значение горизонтальной силы на сваю в уровне подошвы " & NewLine
        If irasfd = 0 Then ReportText = ReportText & "ростверка при особом сочетании нагрузок Q,eq = " &
            Format(Val(Text2(8).Text), "0.0##") & "т" & NewLine
        If irasfd = 0 Then ReportText = ReportText & "Расчетное значение момента на сваю в уровне подошвы " & NewLine
        If irasfd = 0 Then ReportText = ReportText & "ростверка при особом сочетании нагрузок M,eq = " &
            Format(n_Text2_9_Text, "0.0##") & "тм" & NewLine
        If irasfd = 0 Then ReportText = ReportText & "Средневзвешенное значение объемного веса грунта YI,ср = " & Format(ny_avg, "0.0##") & "т/м3" & NewLine
        If irasfd = 0 Then ReportText = ReportText & "Средневзвешенное значение угла внутреннего трения грунта" & " ФI,ср = " & Format(nfi_avg, "0.0##") & "(градус)" & NewLine
        If irasfd = 0 Then ReportText = ReportText & "Средневзвешенное значение удельного сцепления грунта" & " СI,ср = " & Format(nc_avg, "0.0##") & "т/м2" & NewLine

        ' Hinged piles (Check4 clear, or a single pile) use a1, a2, a3 = 1.5, 0.8, 0.6. When
        ' Check4 is checked the rigid set 1.2, 1.2, 0 is applied second and wins, even for one
        ' pile.
        If Check4.CheckState = Windows.Forms.CheckState.Unchecked Or SvvCount = 1 Then
            nak_1 = 1.5
            nak_2 = 0.8
            nak_3 = 0.6
            If irasfd = 0 Then ReportText = ReportText & "Для шарнирного сопряжения свай с ростверком принимаем коэффициенты: " & NewLine
            If irasfd = 0 Then ReportText = ReportText & "a1 = 1.5, a2 = 0.8, a3 = 0.6 " & NewLine
        End If

        If Check4.CheckState = Windows.Forms.CheckState.Checked Then
            nak_1 = 1.2
            nak_2 = 1.2
            nak_3 = 0
            If irasfd = 0 Then ReportText = ReportText & "Для жесткого сопряжения свай с ростверком принимаем коэффициенты: " & NewLine
            If irasfd = 0 Then ReportText = ReportText & "a1 = 1.2, a2 = 1.2, a3 = 0 " & NewLine
        End If

        ' hd from Q,eq and M,eq. Example: Q,eq = 2, M,eq = 1, Ae = 0.69, hinged factors, bp =
        ' 0.95, γ = 1.9, φ = 24°, c = 1 give 1.5·2.414/0.95 / (1.159·1.9·0.445 + 1) ≈ 1.92 m.
        nhd = nak_1 * (n_Text2_8_Text + _aeValue * nak_3 * n_Text2_9_Text) / ny_ch /
            ((nak_2 / _aeValue) * ny_avg * Math.Tan(nfi_avg * 3.14159 / 180) + nc_avg)

        If irasfd = 0 Then ReportText = ReportText & "Значение hd вычисляем по формуле (40): " & NewLine
        If irasfd = 0 Then ReportText = ReportText & "hd = na1*(Q,eq+Ae*a3*M,eq)/bp/(YI,ср*tg(ФI,ср)*a2/Ae+СI,ср) = " & Format(nhd, "0.0##") & "м" & NewLine

        ' Only the first positive hd starts the rerun from L0. On the rerun nhdApplied is nonzero,
        ' so the newly computed hd is only reported.
        If Not (nhd > 0 And nhdApplied = 0) Then GoTo L25

        nhdApplied = nhd

        GoTo L0

L25:
        ' Vertical scale in pixels per mm of pile length, keeping a 30-pixel margin at top and
        ' bottom.
        nymas = (DiagramPicture2.ClientRectangle.Height - 60) / _designLoad / 1000

        ' −1 marks the four horizontal scales as not yet known, so the first drawing pass only
        ' collects maxima and the pass after it draws to scale.
        nxmas_q = -1
        nxmas_m = -1
        nxmas_qeq = -1
        nxmas_meq = -1

        i_y = -1
        i_x1 = -1
        i_x2 = -1
        i_x3 = -1

        nqep_max = 0
        nmep_max = 0
        nqepeq_max = 0
        nmepeq_max = 0

' Clears the four diagrams and draws the pile axis down the middle, with its length written at the
' bottom.
L18:
        _graphPen.Width = 3
        _graphPen.DashStyle = Drawing2D.DashStyle.Solid

        Graf0.Clear(Color.White)
        Graf1.Clear(Color.White)
        Graf2.Clear(Color.White)
        Graf3.Clear(Color.White)

        Graf0.DrawLine(_graphPen, _clientWidthPic2 / 2, 30, _clientWidthPic2 / 2, _clientHeightPic2 - 30)
        Graf1.DrawLine(_graphPen, _clientWidthPic2 / 2, 30, _clientWidthPic2 / 2, _clientHeightPic2 - 30)
        Graf2.DrawLine(_graphPen, _clientWidthPic2 / 2, 30, _clientWidthPic2 / 2, _clientHeightPic2 - 30)
        Graf3.DrawLine(_graphPen, _clientWidthPic2 / 2, 30, _clientWidthPic2 / 2, _clientHeightPic2 - 30)

        Graf0.DrawString("z=" & Format(_designLoad, "0.0##"), drawFont, System.Drawing.Brushes.Black, _clientWidthPic2 / 2 / 2, _clientHeightPic2 - 30)
        Graf1.DrawString("z=" & Format(_designLoad, "0.0##"), drawFont, System.Drawing.Brushes.Black, _clientWidthPic2 / 2 / 2, _clientHeightPic2 - 30)
        Graf2.DrawString("z=" & Format(_designLoad, "0.0##"), drawFont, System.Drawing.Brushes.Black, _clientWidthPic2 / 2 / 2, _clientHeightPic2 - 30)
        Graf3.DrawString("z=" & Format(_designLoad, "0.0##"), drawFont, System.Drawing.Brushes.Black, _clientWidthPic2 / 2 / 2, _clientHeightPic2 - 30)

        ' Drawing mode: force passes run from here without adding report lines and use the depth
        ' in Text2(19).
        CalculationMode = 1

        _graphPen.Width = 1

        ' Step between depth points in mm from _Text2_18; zero or negative entries fall back to
        ' 100 mm.
        i_Text2_18_Text = CShort(Val(_Text2_18.Text))

        If Not (i_Text2_18_Text > 0) Then i_Text2_18_Text = 100

        liepNext = -1

L26:
        ef = False

        ' liep is the depth in mm. Each step goes to L19, which puts the depth into Text2(19) and
        ' jumps to L21 for the forces. The force pass returns through L26, which re-enters this
        ' loop; since liepNext is set, liep is restored and L20 draws the point, making this loop
        ' a resumable iterator.
        For liep = CInt(Val(BoreholeForm.Text10.Text) * 1000) To CInt((_designLoad - Val(BoreholeForm.Text10.Text)) * 1000) Step i_Text2_18_Text

            If liepNext <> -1 And Not ef Then
                liep = liepNext
                GoTo L20
            End If

L19:
            Text2(19).Text = Str(liep / 1000 - Val(BoreholeForm.Text10.Text))

            ncet1 = 0
            nzet1 = 0
            nkonsoltisv = 0
            nmomentotrisv = 0

            GoTo L21

L20:
            ' At the first depth the diagrams start from the head values: M plus _mfOutValue and Q
            ' for the ordinary case, M,eq plus _mfEqValue and Q,eq for the seismic case, or zeros
            ' at seismicity 6. These also become the "previous" values.
            If liep = Val(BoreholeForm.Text10.Text) * 1000 Then
                ncet1 = n_Text2_14_Text + _mfOutValue
                nzet1 = n_Text2_15_Text
                If ises1 <> 6 Then
                    nkonsoltisv = n_Text2_9_Text + _mfEqValue
                    nmomentotrisv = n_Text2_8_Text
                End If
                If ises1 = 6 Then
                    nkonsoltisv = 0
                    nmomentotrisv = 0
                End If
            End If

            If liep = Val(BoreholeForm.Text10.Text) * 1000 Then
                nzel = nzet1
                ncel = ncet1
                nmomentotriseveq = nmomentotrisv
                nkonsoltiseveq = nkonsoltisv
                liepl = CInt(Val(BoreholeForm.Text10.Text) * 1000)
            End If

            ' Draws four diagrams, one per _typeCode: 0 Qz, 1 Mz, 2 Qz,eq, 3 Mz,eq. Each ris2 call
            ' gets the current value, the previous value and that diagram's scale.
            For _typeCode = 0 To 3
                If _typeCode = 0 Then _xValue = nzet1 : _xLength = nzel : nxmas = nxmas_q
                If _typeCode = 1 Then _xValue = ncet1 : _xLength = ncel : nxmas = nxmas_m
                If _typeCode = 2 Then _xValue = nmomentotrisv : _xLength = nmomentotriseveq : nxmas = nxmas_qeq
                If _typeCode = 3 Then _xValue = nkonsoltisv : _xLength = nkonsoltiseveq : nxmas = nxmas_meq

                ris2()

                ' Labels the peak value at the depth where the previous pass found it. A positive
                ' peak is labelled at the left edge; a negative one is placed by its own scaled
                ' offset.
                If _typeCode = 0 And liep = i_y Then
                    If _xValue > 0 Then sch = 0
                    If _xValue < 0 Then sch = _clientWidthPic2 / 2 - _xValue * nxmas + 5
                    If _xValue <> 0 Then Graf0.DrawString(Format(_xValue, "0.00#"), drawFont, System.Drawing.Brushes.Black, sch, 5)
                End If

                If _typeCode = 1 And liep = i_x1 Then
                    If _xValue > 0 Then sch = 0
                    If _xValue < 0 Then sch = _clientWidthPic2 / 2 - _xValue * nxmas + 5
                    If _xValue <> 0 Then Graf1.DrawString(Format(_xValue, "0.00#"), drawFont, System.Drawing.Brushes.Black, sch, 5)
                End If

                If _typeCode = 2 And liep = i_x2 Then
                    If _xValue > 0 Then sch = 0
                    If _xValue < 0 Then sch = _clientWidthPic2 / 2 - _xValue * nxmas + 5
                    If _xValue <> 0 Then Graf2.DrawString(Format(_xValue, "0.00#"), drawFont, System.Drawing.Brushes.Black, sch, 5)
                End If

                If _typeCode = 3 And liep = i_x3 Then
                    If _xValue > 0 Then sch = 0
                    If _xValue < 0 Then sch = _clientWidthPic2 / 2 - _xValue * nxmas + 5
                    If _xValue <> 0 Then Graf3.DrawString(Format(_xValue, "0.00#"), drawFont, System.Drawing.Brushes.Black, sch, 5)
                End If
            Next

            nzel = nzet1
            ncel = ncet1
            nmomentotriseveq = nmomentotrisv
            nkonsoltiseveq = nkonsoltisv
            liepl = liep

            ' Tracks the largest absolute value of each diagram and the depth where it occurs, for
            ' scaling and labelling.
            If Abs(nqep_max) < Abs(nzet1) Then
                nqep_max = Abs(nzet1)
                i_y = liep
            End If

            If Abs(nmep_max) < Abs(ncet1) Then
                nmep_max = Abs(ncet1)
                i_x1 = liep
            End If

            If Abs(nqepeq_max) < Abs(nmomentotrisv) Then
                nqepeq_max = Abs(nmomentotrisv)
                i_x2 = liep
            End If

            If Abs(nmepeq_max) < Abs(nkonsoltisv) Then
                nmepeq_max = Abs(nkonsoltisv)
                i_x3 = liep
            End If

            ' When the next step would overshoot the pile length by more than 1 mm, the last point
            ' is moved to the end and computed before the loop ends.
            If liep + i_Text2_18_Text > _designLoad * 1000 And _designLoad * 1000 - liep > 1 Then
                liep = CInt(_designLoad * 1000)
                GoTo L19
            End If

            ef = True
        Next

        ' After the unscaled pass, each scale is half the picture width minus 30 px divided by
        ' that diagram's peak; −2 marks a diagram that stays all zero. Then drawing restarts at
        ' L18.
        If nxmas_q = -1 And nxmas_m = -1 And nxmas_qeq = -1 And nxmas_meq = -1 Then
            nxmas_q = -2
            nxmas_m = -2
            nxmas_qeq = -2
            nxmas_meq = -2

            If nqep_max <> 0 Then
                nxmas = (_Pic1_0.ClientRectangle.Width / 2 - 30) / Abs(nqep_max)
                nxmas_q = nxmas
            End If

            If nmep_max <> 0 Then
                nxmas = (_Pic1_0.ClientRectangle.Width / 2 - 30) / Abs(nmep_max)
                nxmas_m = nxmas
            End If

            If nqepeq_max <> 0 Then
                nxmas = (_Pic1_0.ClientRectangle.Width / 2 - 30) / Abs(nqepeq_max)
                nxmas_qeq = nxmas
            End If

            If nmepeq_max <> 0 Then
                nxmas = (_Pic1_0.ClientRectangle.Width / 2 - 30) / Abs(nmepeq_max)
                nxmas_meq = nxmas
            End If

            GoTo L18
        End If

        ' Both drawing passes are done; the final force pass below runs in report mode.
        CalculationMode = 0

L21:
        ' irasu = 0 skips the Gz ≤ Gzd stability check; that happens only at seismicity 6 with
        ' neither Check6 nor Check8.
        If ises1 = 6 And Check6.CheckState = Windows.Forms.CheckState.Unchecked And Check8.CheckState = Windows.Forms.CheckState.Unchecked Then
            irasu = 0
        Else
            irasu = 1
        End If

        If ises1 = 6 And Check6.CheckState = Windows.Forms.CheckState.Unchecked And Check8.CheckState = Windows.Forms.CheckState.Unchecked Then
            If CalculationMode = 0 Then
                If irasfd = 0 Then ReportText = ReportText & NewLine & "<< Расчет значений усилий в теле сваи >>" & NewLine & NewLine
            End If
        Else
            If CalculationMode = 0 Then
                If irasfd = 0 Then ReportText = ReportText & NewLine & "<< Расчет устойчивости основания и значений усилий в теле сваи >>" & NewLine & NewLine
            End If
        End If

        ' en now counts depths. It is 1 when L1 exceeds 2.5, when a depth is given, or in drawing
        ' mode (z = 0.85/Ae, Text2(17) or Text2(19)). Otherwise it is 2, using one third of the
        ' embedded length and the full embedded length.
        If _loadValue > 2.5 Or n_Text2_17_Text > 0 Or CalculationMode = 1 Then
            en = 1
            If n_Text2_17_Text = 0 And CalculationMode = 0 Then
                If CalculationMode = 0 Then
                    If irasfd = 0 Then ReportText = ReportText & "Приведенная длина сваи L1>2.5м - расчет ведем для глубины z = 0.85/Ae = " & Format(0.85 / _aeValue, "0.0##") & "м" &
                        NewLine & NewLine
                End If
            Else
                If CalculationMode = 0 Then
                    If irasfd = 0 Then ReportText = ReportText & "Расчет ведем для заданной глубины z = " & Format(n_Text2_17_Text, "0.0##") & "м" &
                        NewLine & NewLine
                End If
            End If
        Else
            en = 2
            If CalculationMode = 0 Then
                If irasfd = 0 Then ReportText = ReportText & "Приведенная длина сваи L1<=2.5м - расчет ведем для глубины z = (hsv-L0)/3 = " & Format((_designLoad - Val(BoreholeForm.Text10.Text)) / 3, "0.0##") & "м" &
                    NewLine
            End If
            If CalculationMode = 0 Then
                If irasfd = 0 Then ReportText = ReportText & "и для глубины hsv-L0 = " & Format(_designLoad - Val(BoreholeForm.Text10.Text), "0.0##") & "м" &
                    NewLine & NewLine
            End If
        End If

        ' Check6 or Check8 on a seismic site doubles the passes so that both combinations are
        ' computed.
        If (Check8.CheckState = Windows.Forms.CheckState.Checked Or Check6.CheckState = Windows.Forms.CheckState.Checked) And ises1 <> 6 Then
            nvarEq = en
        Else
            nvarEq = 0
        End If

        imasys72 = 0
        imasys73 = 0

        ' Pass order: seismic sites run the special combination (itypr 0) first, then the ordinary
        ' one. With en = 2 and doubling, passes 1 and 2 are special at z/3 and z, and passes 3 and
        ' 4 ordinary at the same depths. Seismicity 6 runs only ordinary passes.
        For ii = 1 To en + nvarEq

            If ises1 <> 6 And en = 1 And ii = 1 Then itypr = 0
            If ises1 <> 6 And en = 1 And ii = 2 Then itypr = 1
            If ises1 <> 6 And en = 2 And ii <= 2 Then itypr = 0
            If ises1 <> 6 And en = 2 And ii > 2 Then itypr = 1
            If ises1 = 6 Then itypr = 1

            If itypr = 0 Then
                If CalculationMode = 0 And (ii = 1 Or ii = 3) Then
                    If irasfd = 0 Then ReportText = ReportText & "<< Расчет на особое сочетание>>" & NewLine & NewLine
                End If
            End If

            If itypr = 1 Then
                If CalculationMode = 0 And (ii = 1 And ises1 = 6 Or ii = 2 And ises1 <> 6 Or ii = 3 And ises1 <> 6) Then
                    If irasfd = 0 Then ReportText = ReportText & NewLine & "<< Расчет на обычное сочетание>>" & NewLine & NewLine
                End If
            End If

            ' Example: Ae = 0.69 gives z = 0.85/0.69 ≈ 1.23 m.
            If en = 1 Then
                If n_Text2_17_Text = 0 Then
                    nz = 0.85 / _aeValue
                Else
                    nz = n_Text2_17_Text
                End If
                If CalculationMode = 1 Then nz = Val(Text2(19).Text)
            End If

            If en = 2 And (ii = 1 Or ii = 3) Then
                nz = (_designLoad - Val(BoreholeForm.Text10.Text)) / 3
                If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & "[ Расчет для глубины z = (hsv-L0)/3 = " & Format((_designLoad - Val(BoreholeForm.Text10.Text)) / 3, "0.0##") & "м ]" &
                    NewLine & NewLine
            End If

            If en = 2 And (ii = 2 Or ii = 4) Then
                nz = _designLoad - Val(BoreholeForm.Text10.Text)
                If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & NewLine & "[ Расчет для глубины z = hsv-L0 = " & Format(_designLoad - Val(BoreholeForm.Text10.Text), "0.0##") & "м ]" &
                    NewLine & NewLine
            End If

            ' nzDepth keeps z in m for the soil lookup and Gzd; nz becomes the reduced depth z·Ae.
            nzDepth = nz

            nz = nz * _aeValue

            If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & "Приведенная глубина z1 = z*Ae = " & Format(nz, "0.0##") & "м" & NewLine

            If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & "Приведенная глубина погружения сваи L1 = " & Format(_loadValue, "0.0##") & "м" & NewLine

            ' Table column by pile kind: 2 for friction piles, 8 for bored piles entering rock by
            ' 0.5 m or more, 5 for the other end-bearing piles.
            If itsv = 0 Then tabCol = 2
            If itsv = 3 Then tabCol = 8
            If itsv <> 3 And itsv <> 0 Then tabCol = 5

            ' Takes A0 from the nabc1 row nearest to L1 in column 1, with ties going to the lower
            ' row. An L1 at or below row 1 uses row 1 and sets status 23, or 25 after 24. An L1
            ' beyond row 23 uses row 23. B0 and C0 repeat this on the next two columns.
            itab = 2
            Do
                If _loadValue <= nabc1(1, 1) Then
                    _aValue0 = nabc1(itab - 1, tabCol)
                    If info = 0 Then info = 23
                    If info = 24 Then info = 25 : info2 = 25
                    Exit Do
                End If
                If _loadValue < nabc1(itab, 1) Then
                    ndist1 = _loadValue - nabc1(itab - 1, 1)
                    ndist2 = -_loadValue + nabc1(itab, 1)
                    If ndist1 <= ndist2 Then
                        _aValue0 = nabc1(itab - 1, tabCol)
                        Exit Do
                    End If
                    If ndist1 > ndist2 Then
                        _aValue0 = nabc1(itab, tabCol)
                        Exit Do
                    End If
                End If
                itab = itab + 1
            Loop While itab <= 23

            If itab = 24 Then _aValue0 = nabc1(23, tabCol)

            If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & "По таблице 5 приложения 1 коэффициент А0 = " & Format(_aValue0, "0.0##") & NewLine

            itab = 2
            Do
                If _loadValue <= nabc1(1, 1) Then
                    _bValue0 = nabc1(itab - 1, tabCol + 1)
                    If info = 0 Then info = 23
                    If info = 24 Then info = 25 : info2 = 25
                    Exit Do
                End If
                If _loadValue < nabc1(itab, 1) Then
                    ndist1 = _loadValue - nabc1(itab - 1, 1)
                    ndist2 = -_loadValue + nabc1(itab, 1)
                    If ndist1 <= ndist2 Then
                        _bValue0 = nabc1(itab - 1, tabCol + 1)
                        Exit Do
                    End If
                    If ndist1 > ndist2 Then
                        _bValue0 = nabc1(itab, tabCol + 1)
                        Exit Do
                    End If
                End If
                itab = itab + 1
            Loop While itab <= 23

            If itab = 24 Then _bValue0 = nabc1(23, tabCol + 1)

            If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & "По таблице 5 приложения 1 коэффициент B0 = " & Format(_bValue0, "0.0##") & NewLine

            itab = 2
            Do
                If _loadValue <= nabc1(1, 1) Then
                    _cValue0 = nabc1(itab - 1, tabCol + 2)
                    If info = 0 Then info = 23
                    If info = 24 Then info = 25 : info2 = 25
                    Exit Do
                End If
                If _loadValue < nabc1(itab, 1) Then
                    ndist1 = _loadValue - nabc1(itab - 1, 1)
                    ndist2 = -_loadValue + nabc1(itab, 1)
                    If ndist1 <= ndist2 Then
                        _cValue0 = nabc1(itab - 1, tabCol + 2)
                        Exit Do
                    End If
                    If ndist1 > ndist2 Then
                        _cValue0 = nabc1(itab, tabCol + 2)
                        Exit Do
                    End If
                End If
                itab = itab + 1
            Loop While itab <= 23

            If itab = 24 Then _cValue0 = nabc1(23, tabCol + 2)

            sr_nemm = ""
            nemmm()
            ReportText = ReportText & sr_nemm

            ' The ordinary combination uses Q = Text2(15) and M = Text2(14); the special one uses
            ' Q,eq = Text2(8) and M,eq = Text2(9).
            If itypr = 1 Then
                nqras = n_Text2_15_Text
                nmras = n_Text2_14_Text
                If CalculationMode = 0 And irasfd = 0 Then
                    ReportText = ReportText & "Расчетное значение горизонтальной силы на сваю в уровне подошвы " & NewLine
                    ReportText = ReportText & "ростверка при обычном сочетании нагрузок Q = " & Format(nqras, "0.0##") & "т" & NewLine
                    ReportText = ReportText & "Расчетное значение момента на сваю в уровне подошвы " & NewLine
                    ReportText = ReportText & "ростверка при обычном сочетании нагрузок M = " & Format(nmras, "0.0##") & "тм" & NewLine & NewLine
                End If
            End If

            If itypr = 0 Then
                nqras = n_Text2_8_Text
                nmras = n_Text2_9_Text
            End If

            mffff()

            If itypr = 0 And irasfd = 0 Then
                _emText = ",eq"
            Else
                _emText = ""
            End If

            If Check4.CheckState = Windows.Forms.CheckState.Checked Then
                If Val(BoreholeForm.Text10.Text) = 0 Then
                    If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & "Mf = -Eмн*Q" & _emText & "/Eмм = " & Format(_mfValue, "0.0###") &
                        "тм" & NewLine
                Else
                    If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & "Mf = -(Eмн+L0*Emm+L0*L0/2/E/I)*Q" & _emText & "/(Eмм+L0/E/I) = " & Format(_mfValue, "0.0###") &
                        "тм" & NewLine
                End If
            End If

            ' With a free length L0, the head moment gains Q·L0 from the load of the current
            ' combination.
            n_qmf_l0 = 0
            s_qmf_l0 = ""

            If Val(BoreholeForm.Text10.Text) > 0 And itypr = 0 Then
                n_qmf_l0 = n_Text2_8_Text * Val(BoreholeForm.Text10.Text)
                s_qmf_l0 = "+Q,eq*L0"
            End If

            If Val(BoreholeForm.Text10.Text) > 0 And itypr <> 0 Then
                n_qmf_l0 = n_Text2_15_Text * Val(BoreholeForm.Text10.Text)
                s_qmf_l0 = "+Q*L0"
            End If

            If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & "Для одностадийного расчета горизонтальное перемещение в уровне" & NewLine
            If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & "поверхности грунта вычисляем по формуле (30) приложения 1:" & NewLine

            ' Displacement U0 and rotation W0 at ground level combine Q with the moment M + Mf +
            ' Q·L0 through nenn, nenm, nemn and nemm. U0 is in m and is reported ×1000 in mm.
            _uValue0 = nqras * nenn + (nmras + _mfValue + n_qmf_l0) * nenm

            If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & "U0 = Q" & _emText & "*Eнн + (M" & _emText & "+Mf" & s_qmf_l0 & ")*Енм = " & Format(_uValue0 * 1000, "0.0#####") & "мм" & NewLine

            If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & "Для одностадийного расчета угол поворота в уровне" & NewLine
            If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & "поверхности грунта вычисляем по формуле (31) приложения 1:" & NewLine

            _wValue0 = nqras * nemn + (nmras + _mfValue + n_qmf_l0) * nemm

            If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & "W0 = Q" & _emText & "*Eмн + (M" & _emText & "+Mf" & s_qmf_l0 & ")*Емм = " & Format(_wValue0, "0.0#########") & "рад" & NewLine & NewLine

            uuur()

            ' Finds the first nabc row (2 to 28) whose reduced depth exceeds nz and passes it to
            ' jjjj, which returns A1 to D4 through the *_trans fields. nz exactly 4 takes row 28.
            ' A depth beyond the table gives all-zero coefficients, so Gz, Mz and Qz come out
            ' zero.
            itab = 2
            Do
                If nz < nabc(itab, 1) Then
                    i3_trans = itab
                    nzpr_trans = nz
                    jjjj()
                    CoefficientA1 = na11_trans
                    CoefficientB1 = nb11_trans
                    CoefficientC1 = nc11_trans
                    CoefficientD1 = nd11_trans
                    CoefficientA3 = na13_trans
                    CoefficientB3 = nb13_trans
                    CoefficientC3 = nc13_trans
                    CoefficientD3 = nd13_trans
                    CoefficientA4 = na14_trans
                    CoefficientB4 = nb14_trans
                    CoefficientC4 = nc14_trans
                    CoefficientD4 = nd14_trans
                    Exit Do
                End If

                If nz = 4 Then
                    CoefficientA1 = nabc(28, 2)
                    CoefficientB1 = nabc(28, 3)
                    CoefficientC1 = nabc(28, 4)
                    CoefficientD1 = nabc(28, 5)
                    CoefficientA3 = nabc(28, 6)
                    CoefficientB3 = nabc(28, 7)
                    CoefficientC3 = nabc(28, 8)
                    CoefficientD3 = nabc(28, 9)
                    CoefficientA4 = nabc(28, 10)
                    CoefficientB4 = nabc(28, 11)
                    CoefficientC4 = nabc(28, 12)
                    CoefficientD4 = nabc(28, 13)
                    Exit Do
                End If

                itab = itab + 1
            Loop While itab <= 28

            If itab = 29 Then
                CoefficientA1 = 0
                CoefficientB1 = 0
                CoefficientC1 = 0
                CoefficientD1 = 0
                CoefficientA3 = 0
                CoefficientB3 = 0
                CoefficientC3 = 0
                CoefficientD3 = 0
                CoefficientA4 = 0
                CoefficientB4 = 0
                CoefficientC4 = 0
                CoefficientD4 = 0
            End If

            print_abc()

            ' The stability check runs only when irasu is 1 and outside drawing mode. Mc and Mt
            ' come from Text2(11) and Text2(35) for the special combination, and from Text2(12)
            ' and Text2(13) for the ordinary one. A zero sum skips the check.
            If irasu = 1 And CalculationMode = 0 Then
                If itypr = 0 Then
                    nmras1 = Val(Text2(11).Text)
                    If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & "Момент от постоянных внешних нагрузок в сечении фундамента" & NewLine
                    If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & "на уровне нижних концов свай Мс,eq = " & Format(nmras1, "0.0##") & "тм" & NewLine
                    nmras1t = Val(Text2(35).Text)
                    If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & NewLine & "Момент от временных внешних нагрузок в сечении фундамента" & NewLine
                    If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & "на уровне нижних концов свай Mt,eq = " & Format(nmras1t, "0.0##") & "тм" & NewLine & NewLine
                Else
                    nmras1 = Val(Text2(12).Text)
                    If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & "Момент от постоянных внешних нагрузок в сечении фундамента" & NewLine
                    If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & "на уровне нижних концов свай Мс = " & Format(nmras1, "0.0##") & "тм" & NewLine
                    nmras1t = Val(Text2(13).Text)
                    If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & NewLine & "Момент от временных внешних нагрузок в сечении фундамента" & NewLine
                    If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & "на уровне нижних концов свай Mt = " & Format(nmras1t, "0.0##") & "тм" & NewLine & NewLine
                End If

                If nmras1 + nmras1t = 0 Then
                    If irasfd = 0 And itypr = 0 Then ReportText = ReportText & "Значение суммы моментов Mc,eq и Mt,eq равно нулю, расчет устойчивости, усилий в свае не производим." & NewLine & NewLine
                    If irasfd = 0 And itypr = 1 Then ReportText = ReportText & "Значение суммы моментов Mc и Mt равно нулю, расчет устойчивости, усилий в свае не производим." & NewLine & NewLine
                Else
                    If irasfd = 0 Then ReportText = ReportText & "Расчетное давление Gz на грунт по контакту с боковой поверхностью" & NewLine
                    If irasfd = 0 Then ReportText = ReportText & "сваи на глубине z вычисляем по формуле (36) приложения 1:" & NewLine

                    ' Gz is the side pressure at depth z. Its absolute value is compared with Gzd.
                    ns = nk / _aeValue / 3 * nz * (_uValue0 * CoefficientA1 - _wValue0 * CoefficientB1 / _aeValue + (nmras + _mfValue + n_qmf_l0) _
                        * CoefficientC1 / _aeValue ^ 2 / i_Text2_32_Text / _iValue + nqras * CoefficientD1 / _aeValue ^ 3 /
                        i_Text2_32_Text / _iValue)

                    If itypr = 0 Then
                        If irasfd = 0 Then ReportText = ReportText & "Gz = |K*z1/3/Ae * (u0*A1 - W0*B1/Ae + (M,eq+Mf" &
                            s_qmf_l0 & ")*C1/E/I/Ae^2 + Q,eq*D1/E/I/Ae^3)| = " & Format(Abs(ns), "0.0##") & "т/м2" & NewLine & NewLine
                    Else
                        If irasfd = 0 Then ReportText = ReportText & "Gz = |K*z1/3/Ae * (u0*A1 - W0*B1/Ae + (M+Mf" &
                            s_qmf_l0 & ")*C1/E/I/Ae^2 + Q*D1/E/I/Ae^3)| = " & Format(Abs(ns), "0.0##") & "т/м2" & NewLine & NewLine
                    End If

                    ' A user-given depth in Text2(17) skips the Gzd check and goes straight to Mz
                    ' and Qz.
                    If n_Text2_17_Text <> 0 Then
                        GoTo L22
                    End If

                    If irasfd = 0 Then ReportText = ReportText & "Далее выполняем расчет допустимого давления Gzd на грунт." & NewLine

                    ' n1 is 0.7 for thrust structures (Check6), else 1.
                    If Check6.CheckState = Windows.Forms.CheckState.Checked Then
                        nn1 = 0.7
                        If irasfd = 0 Then ReportText = ReportText & "Для распорных сооружений принимаем коэффициент n1 = " & Format(nn1, "0.0") & NewLine
                    Else
                        nn1 = 1
                        If irasfd = 0 Then ReportText = ReportText & "Принимаем коэффициент n1 = " & Format(nn1, "0.0") & NewLine
                    End If

                    ' n_ is 4 for a single-row raft (Check10) with a positive moment in the
                    ' current combination. For especially important structures (Check7) it is 4 at
                    ' L1 ≤ 2.6, 2.5 at L1 ≥ 5, and linear between: L1 = 3.8 gives 4 − 0.5·1.5 =
                    ' 3.25. Otherwise it is 2.5.
                    If Check10.CheckState = Windows.Forms.CheckState.Checked And itypr = 0 And n_Text2_9_Text > 0 Then
                        nn_ = 4
                        If irasfd = 0 Then ReportText = ReportText & "Для ростверков с однорядным расположение свай" & NewLine
                        If irasfd = 0 Then ReportText = ReportText & "и действующим моментом принимаем коэффициент n_ = 4 " & NewLine
                    Else
                        If Check10.CheckState = Windows.Forms.CheckState.Checked And itypr = 1 And n_Text2_14_Text > 0 Then
                            nn_ = 4
                            If irasfd = 0 Then ReportText = ReportText & "Для ростверков с однорядным расположение свай" & NewLine
                            If irasfd = 0 Then ReportText = ReportText & "и действующим моментом принимаем коэффициент n_ = 4 " & NewLine
                        Else
                            If _loadValue <= 2.6 And Check7.CheckState = Windows.Forms.CheckState.Checked Then
                                nn_ = 4
                                If irasfd = 0 Then ReportText = ReportText & "Для особо ответственных сооружений " & NewLine
                                If irasfd = 0 Then ReportText = ReportText & "при значении L1 <= 2.6 принимаем коэффициент n_ = 4 " & NewLine
                            Else
                                If _loadValue >= 5 And Check7.CheckState = Windows.Forms.CheckState.Checked Then
                                    nn_ = 2.5
                                    If irasfd = 0 Then ReportText = ReportText & "Для особо ответственных сооружений " & NewLine
                                    If irasfd = 0 Then ReportText = ReportText & "при значении L1 >= 5 принимаем коэффициент n_ = 2.5 " & NewLine
                                Else
                                    If _loadValue < 5 And Check7.CheckState = Windows.Forms.CheckState.Checked And _loadValue > 2.6 Then
                                        nn_ = 4 - (((_loadValue - 2.6) / 2.4) * 1.5)
                                        If irasfd = 0 Then ReportText = ReportText & "Для особо ответственных сооружений " & NewLine
                                        If irasfd = 0 Then ReportText = ReportText & "При выполнении условия 2.6 < L1 < 5 принимаем коэффициент n_ = " & Format(nn_, "0.00####") & NewLine
                                    Else
                                        nn_ = 2.5
                                        If irasfd = 0 Then ReportText = ReportText & "Принимаем коэффициент n_ = " & Format(nn_, "0.00####") & NewLine
                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' n2 = (Mc + Mt)/(n_·Mc + Mt). Example: Mc = 10, Mt = 5, n_ = 2.5 gives 15/30
                    ' = 0.5.
                    nn2 = (nmras1 + nmras1t) / (nn_ * nmras1 + nmras1t)

                    If irasfd = 0 Then ReportText = ReportText & "Значение коэффициента n2 вычисляем по формуле (26) приложения 1:" & NewLine

                    If itypr = 0 Then
                        If irasfd = 0 Then ReportText = ReportText & "n2 = (Mc,eq + Mt,eq)/(n_*Mc,eq + Mt,eq) = " & Format(nn2, "0.00####") & NewLine
                    Else
                        If irasfd = 0 Then ReportText = ReportText & "n2 = (Mc + Mt)/(n_*Mc + Mt) = " & Format(nn2, "0.00####") & NewLine
                    End If

                    If irasfd = 0 Then ReportText = ReportText & "Значения характеристик грунта на глубине z :" & NewLine

                    Form1.MS7.Col = 1

                    If ises1 = 6 Then nfiRed = 0
                    If ises1 = 7 Then nfiRed = 2
                    If ises1 = 8 Then nfiRed = 4
                    If ises1 = 9 Then nfiRed = 7

                    n_z0 = 0

                    ' Soil at depth z comes from the first layer whose bottom is at or below z. On
                    ' an exact boundary with a layer below, each of γ, φ and c takes the smaller
                    ' of the two layers' column values.
                    For irow = 1 To Form1.MS7.Rows - 2
                        Form1.MS7.Row = irow
                        n_z0 = n_z0 + Val(Form1.MS7.Text)
                        If nzDepth <= n_z0 Then
                            Form1.MS7.Col = 6
                            n_ny = Val(Form1.MS7.Text)
                            Form1.MS7.Col = 7
                            n_fi = Val(Form1.MS7.Text) - nfiRed
                            Form1.MS7.Col = 8
                            n_c = Val(Form1.MS7.Text)
                            If nzDepth = n_z0 And irow <> Form1.MS7.Rows - 2 Then
                                Form1.MS7.Row = irow + 1
                                Form1.MS7.Col = 6
                                If n_ny > Val(Form1.MS7.Text) Then n_ny = Val(Form1.MS7.Text)
                                Form1.MS7.Col = 7
                                If n_fi > Val(Form1.MS7.Text) Then n_fi = Val(Form1.MS7.Text)
                                Form1.MS7.Col = 8
                                If n_c > Val(Form1.MS7.Text) Then n_c = Val(Form1.MS7.Text)
                            End If
                            Exit For
                        End If
                    Next

                    If irasfd = 0 Then ReportText = ReportText & "YI = " & Format(n_ny, "0.00#") & "т/м3" & NewLine
                    If irasfd = 0 Then ReportText = ReportText & "ФI = " & Format(n_fi, "0.00#") & " (градус)" & NewLine
                    If irasfd = 0 Then ReportText = ReportText & "CI = " & Format(n_c, "0.00#") & "т/м2" & NewLine

                    If ises1 <> 6 Then
                        If irasfd = 0 Then ReportText = ReportText & "При сейсмичности " & Str(ises1) & "баллов значения ФI были уменьшены на " & Str(nfiRed) & NewLine
                    End If

                    ' S is 0.6 for driven piles and 0.3 for bored ones.
                    If Option2.Checked Then
                        nn3 = 0.6
                        If irasfd = 0 Then ReportText = ReportText & "Для забивных свай принимаем коэффициент S = 0.6" & NewLine
                    Else
                        nn3 = 0.3
                        If irasfd = 0 Then ReportText = ReportText & "Принимаем коэффициент S = 0.3" & NewLine
                    End If

                    If irasfd = 0 Then ReportText = ReportText & "Допустимое давление Gzd на грунт по контакту с боковой поверхностью" & NewLine
                    If irasfd = 0 Then ReportText = ReportText & "сваи на глубине z вычисляем из условия (35) приложения 1:" & NewLine

                    ' Gzd = n1·n2·4·(γ·z·tanφ + S·c)/cosφ; the factor equals 3.1415/180 per
                    ' degree. Example: n1 = 1, n2 = 0.5, γ = 1.9, z = 1.23, φ = 24°, S = 0.6, c =
                    ' 1 give 2·(1.04 + 0.6)/0.914 ≈ 3.59 t/m².
                    ns1 = nn1 * nn2 * 4 / Cos(0.01745277777777778 * n_fi) * (n_ny * nzDepth *
                        Tan(0.01745277777777778 * n_fi) + nn3 * n_c)

                    If irasfd = 0 Then ReportText = ReportText & "Gzd = n1*n2*4*(YI*z*tg(ФI)+S*CI)/cos(ФI) = " & Format(ns1, "0.0##") & "т/м2" & NewLine & NewLine

                    ' When the check holds, Kiuo keeps the largest Gz/Gzd ratio. When it fails,
                    ' Kiuo is set to this pass's ratio. A zero Gzd leaves Kiuo unchanged.
                    If Abs(ns) <= ns1 Then
                        If irasfd = 0 Then ReportText = ReportText & "Проверяем выполнимость условия (35) Gz <= Gzd - условие выполняется." & NewLine & NewLine
                        If ns1 <> 0 Then
                            kiuo1 = Abs(ns) / ns1
                        End If
                        If kiuo1 > Kiuo Then
                            Kiuo = kiuo1
                        End If
                    Else
                        If irasfd = 0 Then ReportText = ReportText & "Проверяем выполнимость условия (35) Gz <= Gzd - условие не выполняется." & NewLine & NewLine
                        If ns1 <> 0 Then
                            Kiuo = Abs(ns) / ns1
                        End If
                    End If
                End If
            End If

            ' Label20 shows Kiuo: &H80FF80 at or below 0.9, red above 1, &HFFFF between.
            If Kiuo <> 0 Then
                Label20.BackColor = ColorTranslator.FromOle(&HFFFF)
                If Kiuo <= 0.9 Then Label20.BackColor = ColorTranslator.FromOle(&H80FF80)
                If Kiuo > 1 Then Label20.BackColor = Color.Red
                Label20.Text = Format(Kiuo, "0.0##")
            End If

L22:
            ' Mz at depth z. Ordinary results go to ncet1 and special ones to nkonsoltisv, which
            ' the drawing step reads as the current Mz and Mz,eq.
            nmz = _aeValue ^ 2 * i_Text2_32_Text * _iValue * _uValue0 * CoefficientA3 - _aeValue * i_Text2_32_Text * _iValue * _wValue0 * CoefficientB3 + (nmras + _mfValue + n_qmf_l0) * CoefficientC3 + nqras * CoefficientD3 / _aeValue

            If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & "Расчетный изгибающий момент на глубине z вычисляем " & NewLine
            If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & "по формуле (37) приложения 1:" & NewLine

            If itypr = 0 Then
                If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & "Mz = E*I*u0*A3*Ae^2 - Ae*E*I*w0*B3 + (M,eq+Mf" &
                    s_qmf_l0 & ")*C3 + Q,eq*D3/Ae = " & Format(nmz, "0.0####") & "тм" & NewLine
                nkonsoltisv = nmz
            Else
                ncet1 = nmz
                If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & "Mz = E*I*u0*A3*Ae^2 - Ae*E*I*w0*B3 + (M+Mf" &
                    s_qmf_l0 & ")*C3 + Q*D3/Ae = " & Format(nmz, "0.0####") & "тм" & NewLine
            End If

            ' Qz at depth z, stored in nzet1 (ordinary) or nmomentotrisv (special) for the Qz
            ' diagrams.
            nqz = _aeValue ^ 3 * i_Text2_32_Text * _iValue * _uValue0 * CoefficientA4 - _aeValue ^ 2 * i_Text2_32_Text * _iValue * _wValue0 * CoefficientB4 + _aeValue * (nmras + _mfValue + n_qmf_l0) * CoefficientC4 + nqras * CoefficientD4

            If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & "Расчетная поперечная сила на глубине z вычисляем по формуле (38) приложения 1:" & NewLine

            If itypr = 0 Then
                If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & "Qz = E*I*u0*A4*Ae^3 - E*I*w0*B4*Ae^2 + Ae*(M,eq+Mf" & s_qmf_l0 & ")*C4 + Q,eq*D4 = " & Format(nqz, "0.0####") & "тм" & NewLine
                nmomentotrisv = nqz
            Else
                nzet1 = nqz
                If CalculationMode = 0 And irasfd = 0 Then ReportText = ReportText & "Qz = E*I*u0*A4*Ae^3 - E*I*w0*B4*Ae^2 + Ae*(M+Mf" & s_qmf_l0 & ")*C4 + Q*D4 = " & Format(nqz, "0.0####") & "тм" & NewLine
            End If

            ' Diagram headings are written once per combination; imasys72 and imasys73 were
            ' cleared before the passes.
            If CalculationMode = 0 And Check12.CheckState = Windows.Forms.CheckState.Checked And itypr = 1 And irasfd = 0 And imasys72 = 0 Then
                ReportText = ReportText & NewLine & "Эпюры Qz и Mz:" & NewLine
                imasys72 = 1
            End If

            If CalculationMode = 0 And Check12.CheckState = Windows.Forms.CheckState.Checked And itypr = 0 And irasfd = 0 And imasys73 = 0 Then
                ReportText = ReportText & NewLine & "Эпюры Qz,eq и Mz,eq:" & NewLine
                imasys73 = 1
            End If
        Next

        ' In drawing mode the finished depth is saved in liepNext, and control goes back into the
        ' depth loop to draw it and step on.
        If Not (CalculationMode = 1) Then GoTo L23

        liepNext = liep

        GoTo L26

L23:
        ' Batch runs (nonzero irasfd) stop here, leaving the results in Text2, info and the form
        ' fields without touching the display.
        If irasfd <> 0 Then Exit Sub

        ' Interactive runs show the report, put the diagram bitmaps into the four pictures, then
        ' call inpic and ShowWarnings.
        HelpTextBox.Text = ReportText

        _Pic1_0.Image = RqnPic0Bitmap
        _Pic1_1.Image = RqnPic1Bitmap
        DiagramPicture2.Image = RqnPic2Bitmap
        _Pic1_3.Image = RqnPic3Bitmap

        inpic()

        ShowWarnings()

        Exit Sub

L24:
        MsgBox("Ошибка во время вычислений, проверьте корректность исходных данных.", vbCritical, "Ошибка исполнения")

        ' Any runtime error marks the run as failed with info 18, so callers can tell it apart
        ' from refusals.
        info = 18

    End Sub

End Class
