' Computes the bearing capacity of one pile from static cone sounding data, for either a driven
' square pile or a bored round pile, and shows the result in a result grid, in labels and in an
' optional text report. The click handler first validates the inputs and reports each problem
' either by message box or by an error code in NnZIndex, depending on Tm44Index. It then walks the
' sounding rows of GridOne and sums side friction layer by layer. When a layer brackets the pile
' tip, it adds tip resistance and leaves the loop. The totals are divided by reliability factors
' and also stored in the shared fields NnZ, NnZv and FiOtrZ.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class Form44
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Units: GridOne depths are in metres, while section size, pile length and elevation
	''' differences are in millimetres. Resistances are in kPa, and forces come out in kN unless
	''' Option4 selects tonnes. Option1 is the driven square pile (perimeter 4d, area d²) and
	''' Option2 the bored pile (perimeter πD, area πD²/4).
	''' </summary>
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        Dim FU, FU1 As Double
        Dim a_sv, i, b_qs, B1 As Single
		Dim p As Double
		Dim rrr As String
        Dim ipos As Short
        ' oc is the pull-out reliability factor; it stays "1" when the pile count in Text1(8)
        ' falls outside every band used below.
        Dim oc As String = "1"
        Dim nn As String
        Dim f As Single
        Dim re, fi, fis As Single
        Dim u, iu1 As Integer
        Dim iu As Short
        Dim d_sv, ii, ii_otr As Short
        Dim z_otl As Integer
        Dim b1_prazvo, f_mf As Single
        Dim txttrrr As String
        Dim al As String
        txttrrr = ""
        ' al is the line break used throughout the report text.
        al = vbCrLf
        ' With Tm44Index = 1 the handler runs without dialogs: each failed check only stores a
        ' numeric code in NnZIndex and exits, so a caller can read the reason. With 0 the user
        ' sees a message instead. A probe type must be chosen whenever its combo is visible.
        If Combo2.SelectedIndex = -1 And Combo2.Visible = True Then
            If Tm44Index = 1 Then
                NnZIndex = 1
            End If
            If Tm44Index = 0 Then
                MsgBox("Выберите тип зонда.", MsgBoxStyle.Exclamation, "Исходные данные")
            End If
            Exit Sub
        End If
        ' Bored piles need a concreting method because Combo4 decides the Yr,f factor placed in
        ' txt below.
        If Combo4.SelectedIndex = -1 And Option2.Checked = True Then
            If Tm44Index = 1 Then
                NnZIndex = 2
            End If
            If Tm44Index = 0 Then
                MsgBox("Выберите технологию изготовления сваи.", MsgBoxStyle.Exclamation, "Исходные данные")
            End If
            Exit Sub
        End If
        ' Probe type index 0 uses a single averaged fs and needs the soil type from Combo3 instead
        ' of per-row soil labels.
        If Combo2.SelectedIndex = 0 And Option1.Checked = True And Combo3.SelectedIndex = -1 Then
            If Tm44Index = 1 Then
                NnZIndex = 3
            End If
            If Tm44Index = 0 Then
                MsgBox("Выберите тип грунта.", MsgBoxStyle.Exclamation, "Исходные данные")
            End If
            Exit Sub
        End If
        ' Bored-pile diameter must lie within 600..1200 mm; Val of non-numeric text gives 0, which
        ' fails this check.
        If Option2.Checked = True And (Val(Text1(0).Text) < 600 Or Val(Text1(0).Text) > 1200) Then
            If Tm44Index = 1 Then
                NnZIndex = 4
            End If
            If Tm44Index = 0 Then
                MsgBox("Задайте диаметр сваи в пределах 600...1200мм.", MsgBoxStyle.Exclamation, "Исходные данные")
            End If
            Exit Sub
        End If
        ' ze is the height of the pile head above the ground surface in mm, derived from the two
        ' absolute elevations in metres. For example, a head at 101.2 and a surface at 100.5 give
        ' ze = 700; a head below ground gives a negative ze.
        Dim ze As Integer = 1000 * (Val(Text1(5).Text) - Val(Text1(3).Text))
        If ze > 0 Then
            ' z_otl clamps ze at zero, so only the part standing above ground is removed from the
            ' embedment check below.
            z_otl = ze
        Else
            z_otl = 0
        End If
        f_mf = 1
        b1_prazvo = 0
        Dim feq As Short = 0
        ' The negative-friction option takes effect only when it is enabled on both this form and
        ' PileCapacityForm. b1_prazvo is then the depth in metres down to which side friction is
        ' scaled by f_mf.
        If PileCapacityForm.argreg.Checked = True And argreg.Checked = True Then
            b1_prazvo = Val(PileCapacityForm.MenuItem22.Text) / 1000
            If b1_prazvo > 0 Then
                ' For f_mf, -1 turns friction in the zone into a downward drag, 0 ignores it, and
                ' the third choice takes a user factor; if none is checked it stays 1. feq = 1
                ' marks the option as active.
                If PileCapacityForm.erffef.Checked = True Then
                    f_mf = -1
                End If
                If PileCapacityForm.ererea.Checked = True Then
                    f_mf = 0
                End If
                If PileCapacityForm.ererea2.Checked = True Then
                    f_mf = Val(PileCapacityForm.ererea1.Text)
                End If
                feq = 1
            End If
        End If
        ' When the head is below ground, the zone boundary is shifted down by the burial depth.
        ' For example, ze = -1500 and a 3 m zone give b1_prazvo = 4.5. This runs even when the
        ' option is off, leaving feq at 0.
        If ze < 0 Then
            b1_prazvo = b1_prazvo - ze / 1000
        End If
        If Me.Option1.Checked = True And Combo2.Text = "I" Then feq = 0
        ' For bored piles, the embedded length (pile length minus the part above ground) must be
        ' at least 5000 mm.
        If Me.Option2.Checked = True And Val(Text1(2).Text) - z_otl < 5000 Then
            If Tm44Index = 1 Then
                NnZIndex = 5
            End If
            If Tm44Index = 0 Then
                MsgBox("Заглубление сваи должно быть не менее 5м.", MsgBoxStyle.Exclamation, "Исходные данные")
            End If
            Exit Sub
        End If
        ' A zero section size would zero both perimeter and area, so it is rejected; in batch mode
        ' this exit leaves NnZIndex unchanged.
        If Val(Text1(0).Text) = 0 Then
            If Tm44Index = 0 Then
                MsgBox("Задайте размер сечения сваи.", MsgBoxStyle.Exclamation, "Исходные данные")
            End If
            Exit Sub
        End If
        ' Column headers differ by pile type: driven piles show qs, B1, fsi and Bi, while bored
        ' piles show qc, fi and Yr,f.
        GridFour.Visible = False
        CalcResultGrid.Visible = True
        If Option1.Checked = True Then
            CalcResultGrid.FormatString = "Глубина, м" + "|" + "Толщина hi, мм" + "|" + "qs, кПа    " + "|" + "Коэф. В1" + "|" + "fsi, кПа    " + "|" + "Коэф. Вi" + " | " + "Bi * fsi * hi * u"
        End If
        If Option2.Checked = True Then
            CalcResultGrid.FormatString = "Глубина, м" + "|" + "Толщина hi, мм" + "|" + "qc, кПа    " + "|" + "Коэф. В1" + "|" + "fi, кПа    " + "|" + "Коэф. Yr,f" + " | " + "Yr,f * fi * hi * u"
        End If
        ' Both grids stay hidden while the result grid is filled. Exits inside the loop show them
        ' again, except that the ascending-depth exit does so only in interactive mode.
        GridOne.Visible = False
        CalcResultGrid.Visible = False
        ' Shrinking the grid to one row before resizing drops rows from an earlier run. Each
        ' sounding row then gets two result rows: one for its depth and one for the layer that
        ' ends there.
        CalcResultGrid.Rows = 1
        CalcResultGrid.Rows = 2 * (GridOne.Rows - 1)
        Dim txt As String
        Dim fa, fa0, h, fb, hi, rr, rcp As Single
        fa = 0
        fa0 = 0
        rr = 0
        h = 0
        hi = 0
        fb = 0
        rcp = 0
        ' d_sv is the side (driven) or diameter (bored) in mm, and u starts as the pile length in
        ' mm.
        d_sv = Val(Text1(0).Text)
        u = Val(Text1(2).Text)
        ' iu1 is the length in soil, with the part above ground cut off when ze > 0. u becomes the
        ' tip depth below the surface in mm: length minus the exposed part, or length plus the
        ' burial depth when ze < 0. For example, L = 8000 and ze = 700 give u = 7300.
        If ze > 0 Then iu1 = u - Math.Abs(ze) Else iu1 = u
        If ze <> 0 Then u = u - ze
        fi = 0
        re = 0
        fis = 0
        ' FiOtrZ is a shared field reset here and summed only for layers whose friction factor is
        ' negative.
        FiOtrZ = 0
        ' txt holds the Yr,f factor for bored piles: 1.0 for the first concreting method and 0.7
        ' for the second.
        If Combo4.SelectedIndex = 0 Then txt = "1.0"
        If Combo4.SelectedIndex = 1 Then txt = "0.7"
393:
        ' Unless dsys6 is 1, this starts Form1.Timer15 and pumps window messages until itimer15
        ' stops being 1; the loop ends only when other code clears that flag.
        If dsys6 <> 1 Then
            itimer15 = 1
            Form1.Timer15.Enabled = True
456:
            System.Windows.Forms.Application.DoEvents()
            If itimer15 = 1 Then GoTo 456
        End If
        ' ii tracks the negative-friction split (0 = not reached, 2 = just split, 1 = past it),
        ' and ii_otr offsets the result row index.
        ii = 0
        ii_otr = 0
        ' The last GridOne row is never read as a layer end. The loop also ends early through GoTo
        ' 4 once the tip row is handled.
        For iu = 1 To GridOne.Rows - 2
            GridOne.col = 0
            CalcResultGrid.col = 0
            GridOne.row = iu 'глубина
            ' Depth goes on the even result row; the values of the layer above it go on the odd
            ' row just before it.
            CalcResultGrid.row = 2 * (iu + ii_otr)
            CalcResultGrid.Text = GridOne.Text
            h = Val(GridOne.Text)
            ' The first row at or below the negative-friction depth is cut to that depth, so the
            ' layer ends exactly at the zone boundary, and two extra result rows are added.
            If feq = 1 And ii = 0 Then
                If h >= b1_prazvo Then
                    h = b1_prazvo
                    ii = 2 'вспомогательный счетчик слоев
                    CalcResultGrid.Text = Format(h, "0.0#")
                    CalcResultGrid.Rows = CalcResultGrid.Rows + 2
                End If
            End If
            ' For a multi-row probe on a driven pile, rr is the row's side resistance fsi from
            ' column 3. Otherwise rr reads column 0, and the f derived from it is either replaced
            ' (probe type I) or not used in the bored-pile sums.
            If Combo2.SelectedIndex <> 0 And Option1.Checked = True Then GridOne.col = 3
            rr = Val(GridOne.Text)
            CalcResultGrid.col = 1
            'hi, мм
            CalcResultGrid.row = 2 * (iu + ii_otr) - 1
            ' hi is the previous depth, so the layer thickness is the difference between the two,
            ' shown in mm.
            CalcResultGrid.Text = Format(1000 * (h - hi), "0")
            ' A negative thickness means the depths are not ascending. The check comes after the
            ' cell is written, so the grid may already show the negative value.
            If (h - hi) < 0 Then
                If Tm44Index = 1 Then
                    NnZIndex = 6
                End If
                If Tm44Index = 0 Then
                    MsgBox("Задайте глубину по возрастанию.", MsgBoxStyle.Exclamation, "Исходные данные")
                    GridOne.Visible = True
                    CalcResultGrid.Visible = True
                End If
                Exit Sub
            End If
            If (h - hi > 2) And Option2.Checked = True Then
                If Tm44Index = 1 Then
                    NnZIndex = 7
                End If
                If Tm44Index = 0 Then
                    MsgBox("Толщина слоя не должна превышать 2м.", MsgBoxStyle.Exclamation, "Исходные данные")
                End If
                GridOne.Visible = True
                CalcResultGrid.Visible = True
                Exit Sub
            End If
567:
            ' re is the thickness in metres that contributes friction; it is trimmed below and may
            ' drop to 0.
            re = h - hi 'толщина слоя hi
            ' A layer that reaches past the tip counts only down to the tip, and the trimmed
            ' thickness is appended to the cell. For example, hi = 7, h = 8 and a tip at 7.3 m
            ' give re = 0.3, shown as "1000 / 300".
            If h > (u / 1000) Then
                re = re - (h - (u / 1000))
                'пересчет re из м в мм
                CalcResultGrid.Text = CalcResultGrid.Text + " / " + Format(re * 1000, "0")
            End If
            ' With the head below ground, the top |ze| mm holds no pile, so that depth is taken
            ' from the first layers. For example, ze = -1500 with 1 m layers makes the first layer
            ' 0 and ze -500; the second layer is then cut to 0.5 m and ze becomes 0, leaving later
            ' layers untouched.
            If ze < 0 Then
                If Math.Abs(ze) / 1000 <= re Then
                    re = re - Math.Abs(ze) / 1000
                    'пересчет re из м в мм
                    CalcResultGrid.Text = CalcResultGrid.Text + " / " + Format(re * 1000, "0")
                    ze = 0
                End If
                If Math.Abs(ze) / 1000 > re Then
                    ze = ze + re * 1000
                    re = 0
                    CalcResultGrid.Text = CalcResultGrid.Text + " / " + Format(re * 1000, "0")
                End If
            End If
            CalcResultGrid.col = 4
            ' f is the mean side resistance of the layer, taken from its two bounding rows. When
            ' the tip cuts the layer, f is the value at the midpoint of the part above the tip:
            ' rcp = 40, rr = 80, hi = 2, h = 4 and a tip at 3 m give 40 + 40 × 1/2/2 = 50.
            f = (rr + rcp) / 2
            If h > (u / 1000) Then
                f = rcp + ((rr - rcp) * ((u / 1000) - hi) / 2 / (h - hi))
            End If
            If Combo2.SelectedIndex <> 0 And Option1.Checked = True Then CalcResultGrid.Text = Format(f, "0")
            If Combo2.SelectedIndex = 0 Then
                f = Val(Text1(1).Text)
                nn = Combo3.Text
            End If
            ' Here B1 is the driven-pile side coefficient Bi, read by f from a table in 20 kPa
            ' steps with linear interpolation and separate branches for sandy and other soils.
            ' Values f ≤ 20 and f ≥ 120 use the end values and jump straight to 466. For example,
            ' sandy soil with f = 30 gives 0.75 − 0.15 × 10/20 = 0.675.
            If Option1.Checked = True Then
                If Combo2.SelectedIndex <> 0 Then
                    GridOne.col = 2
                    nn = GridOne.Text
                    If (f <= 20) And nn = "Песчаный" Then B1 = 0.75 : GoTo 466
                    If (f <= 20) And nn <> "Песчаный" Then B1 = 1 : GoTo 466
                    If (f >= 120) And nn = "Песчаный" Then B1 = 0.4 : GoTo 466
                    If (f >= 120) And nn <> "Песчаный" Then B1 = 0.3 : GoTo 466
                    If (f > 20) And f < 40 And nn = "Песчаный" Then B1 = 0.75 - 0.15 * (f - 20) / 20
                    If (f > 20) And f < 40 And nn <> "Песчаный" Then B1 = 1 - 0.25 * (f - 20) / 20
                    If (f >= 40) And (f < 60) And nn = "Песчаный" Then B1 = 0.6 - 0.05 * (f - 40) / 20
                    If (f >= 40) And (f < 60) And nn <> "Песчаный" Then B1 = 0.75 - 0.15 * (f - 40) / 20
                    If (f >= 60) And (f < 80) And nn = "Песчаный" Then B1 = 0.55 - 0.05 * (f - 60) / 20
                    If (f >= 60) And (f < 80) And nn <> "Песчаный" Then B1 = 0.6 - 0.15 * (f - 60) / 20
                    If (f >= 80) And (f < 100) And nn = "Песчаный" Then B1 = 0.5 - 0.05 * (f - 80) / 20
                    If (f >= 80) And (f < 100) And nn <> "Песчаный" Then B1 = 0.45 - 0.05 * (f - 80) / 20
                    If (f >= 100) And (f < 120) And nn = "Песчаный" Then B1 = 0.45 - 0.05 * (f - 100) / 20
                    If (f >= 100) And (f < 120) And nn <> "Песчаный" Then B1 = 0.4 - 0.1 * (f - 100) / 20
                Else
                    If (f <= 20) And nn = "Песчаный" Then B1 = 2.4 : GoTo 466
                    If (f <= 20) And nn <> "Песчаный" Then B1 = 1.5 : GoTo 466
                    If (f >= 120) And nn = "Песчаный" Then B1 = 0.75 : GoTo 466
                    If (f >= 120) And nn <> "Песчаный" Then B1 = 0.4 : GoTo 466
                    If (f > 20) And f < 40 And nn = "Песчаный" Then B1 = 2.4 - 0.75 * (f - 20) / 20
                    If (f > 20) And f < 40 And nn <> "Песчаный" Then B1 = 1.5 - 0.5 * (f - 20) / 20
                    If (f >= 40) And (f < 60) And nn = "Песчаный" Then B1 = 1.65 - 0.45 * (f - 40) / 20
                    If (f >= 40) And (f < 60) And nn <> "Песчаный" Then B1 = 1 - 0.25 * (f - 40) / 20
                    If (f >= 60) And (f < 80) And nn = "Песчаный" Then B1 = 1.2 - 0.2 * (f - 60) / 20
                    If (f >= 60) And (f < 80) And nn <> "Песчаный" Then B1 = 0.75 - 0.15 * (f - 60) / 20
                    If (f >= 80) And (f < 100) And nn = "Песчаный" Then B1 = 1 - 0.15 * (f - 80) / 20
                    If (f >= 80) And (f < 100) And nn <> "Песчаный" Then B1 = 0.6 - 0.1 * (f - 80) / 20
                    If (f >= 100) And (f < 120) And nn = "Песчаный" Then B1 = 0.85 - 0.1 * (f - 100) / 20
                    If (f >= 100) And (f < 120) And nn <> "Песчаный" Then B1 = 0.5 - 0.1 * (f - 100) / 20
                End If
            Else
                ' Bored piles read cone resistance qc from column 1 and average it over the layer.
                ' When the layer ends at or below the tip, qc is interpolated at the tip itself
                ' rather than at a midpoint.
                GridOne.col = 1
                fa0 = Val(GridOne.Text)
                fa = (fa0 + fb) / 2
                If h >= (u / 1000) Then
                    fa = fb + ((fa0 - fb) * ((u / 1000) - hi) / (h - hi))
                End If
                GridOne.col = 2
                nn = GridOne.Text
                CalcResultGrid.col = 2
                CalcResultGrid.Text = Format(fa, "0")
                ' For bored piles, B1 holds the side resistance fi in kPa derived from qc. Sand
                ' gives 0 below 5000 kPa and 30..70 above, while other soils give 15..60. For
                ' example, non-sandy qc = 3000 gives 25 + 10 × 500/2500 = 27.
                If nn = "Песчаный" Then
                    If fa < 1000 Then
                        B1 = 0
                        fa = 0
                        GoTo 466
                    Else
                        If fa >= 20000 Then
                            B1 = 70
                            fa = 0
                            GoTo 466
                        End If
                    End If
                    If (fa >= 1000) And fa < 2500 Then B1 = 0
                    If (fa >= 2500) And fa < 5000 Then B1 = 0
                    If (fa >= 5000) And fa < 7500 Then B1 = 30 + 10 * (fa - 5000) / 2500
                    If (fa >= 7500) And fa < 10000 Then B1 = 40 + 10 * (fa - 7500) / 2500
                    If (fa >= 10000) And fa < 12000 Then B1 = 50 + 10 * (fa - 10000) / 2000
                    If (fa >= 12000) And fa < 15000 Then B1 = 60 + 10 * (fa - 12000) / 3000
                    If (fa >= 15000) And fa < 20000 Then B1 = 70
                Else
                    If fa < 1000 Then
                        B1 = 15
                        fa = 0
                        GoTo 466
                    Else
                        If fa >= 20000 Then
                            B1 = 60
                            fa = 0
                            GoTo 466
                        End If
                    End If
                    If (fa >= 1000) And fa < 2500 Then B1 = 15 + 10 * (fa - 1000) / 1500
                    If (fa >= 2500) And fa < 5000 Then B1 = 25 + 10 * (fa - 2500) / 2500
                    If (fa >= 5000) And fa < 7500 Then B1 = 35 + 10 * (fa - 5000) / 2500
                    If (fa >= 7500) And fa < 10000 Then B1 = 45 + 15 * (fa - 7500) / 2500
                    If (fa >= 10000) And fa < 12000 Then B1 = 60
                    If (fa >= 12000) And fa < 15000 Then B1 = 60
                    If (fa >= 15000) And fa < 20000 Then B1 = 60
                End If


                ' fa is cleared after each bored layer because fa = 0 is the condition for
                ' entering the tip block below. After the loop, it also marks that no tip row was
                ' found.
                fa = 0
            End If

            If dsys4 <> 4 Or dsys7 <> 4 And Math.Abs(Minute(ttime) - Minute(TimeOfDay)) > 2 Then GoTo 567
466:
            ' Bored piles show fi in column 4. Any decimal comma that Format produces under the
            ' regional settings is replaced by a point; every grid value below gets the same
            ' conversion.
            If Option2.Checked = True Then
                SsString = Format(B1, "0.00#")
                ipos = InStr(1, SsString, ",", CompareMethod.Text)
                If ipos > 0 Then
                    SsString = VB.Left(SsString, ipos - 1) + "." + VB.Right(SsString, Len(SsString) - ipos)
                End If
                CalcResultGrid.col = 4
                CalcResultGrid.Text = SsString
            End If
            ' Layers above the negative-friction boundary (ii 0 or 2) keep the chosen f_mf. Once
            ' ii is 1, or when the option is off, f_mf is set to 1 for the rest of the run.
            If feq = 1 And Not ii = 1 Then f_mf = f_mf Else f_mf = 1
            If (Combo2.SelectedIndex <> 0 And Option1.Checked = True) Or Option2.Checked = True Then
                CalcResultGrid.col = 6

                If Option1.Checked = True Then

                    ' Layer friction = thickness (m) × Bi × fsi (kPa) × perimeter 4d (m), in kN.
                    ' fi includes f_mf, while fis sums the same terms without it and later serves
                    ' as the pull-out resistance.
                    fi = fi + re * B1 * f * d_sv / 1000 * 4 * f_mf
                    ' FiOtrZ collects only the negative contributions produced by f_mf < 0.
                    If feq = 1 And f_mf < 0 Then
                        FiOtrZ = FiOtrZ + re * B1 * f * d_sv / 1000 * 4 * f_mf
                    End If
                End If

                If Option1.Checked = True Then
                    fis = fis + re * B1 * f * d_sv / 1000 * 4
                End If
                If Option2.Checked = True Then
                    ' Bored friction = thickness × fi × πD × Yr,f, with fi held in B1 and π taken
                    ' as 3.1415.
                    fi = fi + re * B1 * d_sv / 1000 * 3.1415 * Val(txt) * f_mf 'pi*D*hi
                    If feq = 1 And f_mf < 0 Then
                        FiOtrZ = FiOtrZ + re * B1 * d_sv / 1000 * 3.1415 * Val(txt) * f_mf 'pi*D*hi
                    End If
                End If
                If Option2.Checked = True Then
                    fis = fis + re * B1 * d_sv / 1000 * 3.1415 * Val(txt) 'pi*D*hi
                End If
                ' The cell shows this layer's own contribution including f_mf, and yellow marks
                ' layers inside the negative-friction zone.
                If Option1.Checked = True Then
                    SsString = Format(re * B1 * f * d_sv / 1000 * 4 * f_mf, "0.0#")
                End If
                If Option2.Checked = True Then
                    SsString = Format(re * B1 * d_sv / 1000 * 3.1415 * Val(txt) * f_mf, "0.0#")
                End If
                ipos = InStr(1, SsString, ",", CompareMethod.Text)
                If ipos > 0 Then
                    SsString = VB.Left(SsString, ipos - 1) + "." + VB.Right(SsString, Len(SsString) - ipos)
                End If
                CalcResultGrid.Text = SsString
                If feq = 1 And Not ii = 1 Then CalcResultGrid.CellBackColor = Color.Yellow
            Else
                SsString = Format(B1, "0.00#")
                ipos = InStr(1, SsString, ",", CompareMethod.Text)
                If ipos > 0 Then
                    SsString = VB.Left(SsString, ipos - 1) + "." + VB.Right(SsString, Len(SsString) - ipos)
                End If
                Label7.Text = "B2 = " + SsString

                ' The B2 lines are added to the report text only once, on the first row.
                If txttrrr = "" Then
                    txttrrr = txttrrr + "По таблице 7.16 коэффициент В2 = " + Format(B1, "0.00#") + al
                    txttrrr = txttrrr + "Значение f = В2*fs = " + Format(B1 * f, "0.00#") + al
                End If

                SsString = Format(B1 * f, "0.00#")
                ipos = InStr(1, SsString, ",", CompareMethod.Text)
                If ipos > 0 Then
                    SsString = VB.Left(SsString, ipos - 1) + "." + VB.Right(SsString, Len(SsString) - ipos)
                End If
                Label8.Text = "B2 * fs = " + SsString

                fi = B1 * f * iu1 / 1000 * d_sv / 1000 * 4
                fis = fi 'B1*fsi*hi*u
            End If
            ' Column 5 shows Bi for multi-row driven probes and the Yr,f factor for bored piles.
            CalcResultGrid.col = 5
            SsString = Format(B1, "0.000#")

            ipos = InStr(1, SsString, ",", CompareMethod.Text)
            If ipos > 0 Then
                SsString = VB.Left(SsString, ipos - 1) + "." + VB.Right(SsString, Len(SsString) - ipos)
            End If

            If Combo2.SelectedIndex <> 0 And Option1.Checked = True Then CalcResultGrid.Text = SsString
            If Option2.Checked = True Then CalcResultGrid.Text = txt

            ' fa0 is re-read from column 1 because the tip check and the tip averaging need the
            ' current row's qc for both pile types.
            GridOne.col = 1 : fa0 = Val(GridOne.Text)

            If dsys44 <> 4 Or dsys77 <> 4 And Math.Abs(Minute(ttime) - Minute(TimeOfDay)) > 5 Then GoTo 567

            ' The tip block runs when the previous depth lies above the tip by at most one d and
            ' the current depth lies at or below it by at most 4d (driven) or 2d (bored). For
            ' example, d = 300, a tip at 8000 mm, hi = 7.8 and h = 9.0 give 200 ≤ 300 and 1000 ≤
            ' 1200, so the block runs.
            If (Option1.Checked = True And fa = 0 And u - Int(hi * 1000) > 0 And u - Int(hi * 1000) <= d_sv And 0 - u + Int(h * 1000) >= 0 And 0 - u + Int(h * 1000) <= 4 * d_sv) Or (Option2.Checked = True And fa = 0 And u - Int(hi * 1000) > 0 And u - Int(hi * 1000) <= d_sv And 0 - u + Int(h * 1000) >= 0 And 0 - u + Int(h * 1000) <= 2 * d_sv) Then

                CalcResultGrid.col = 2
                CalcResultGrid.Text = Format((fa0 + fb) / 2, "0")


                ' Tip qc is the plain average of the two bounding sounding points.
                fa = (fa0 + fb) / 2


                GridOne.col = 2
                nn = GridOne.Text
                ' b_qs is the driven-pile tip coefficient, falling from 0.9 below 1000 kPa to 0.2
                ' at 30000 kPa with linear steps in between. For example, qc = 6000 gives 0.65 −
                ' 0.1 × 1000/2500 = 0.61, so Rs = 0.61 × 6000 = 3660 kPa.
                If Option1.Checked = True Then

                    If fa < 1000 Then
                        b_qs = 0.9
                    ElseIf fa >= 30000 Then
                        b_qs = 0.2
                    Else
                        If (fa >= 1000) And fa < 2500 Then b_qs = 0.9 - 0.1 * (fa - 1000) / 1500
                        If (fa >= 2500) And fa < 5000 Then b_qs = 0.8 - 0.15 * (fa - 2500) / 2500
                        If (fa >= 5000) And fa < 7500 Then b_qs = 0.65 - 0.1 * (fa - 5000) / 2500
                        If (fa >= 7500) And fa < 10000 Then b_qs = 0.55 - 0.1 * (fa - 7500) / 2500
                        If (fa >= 10000) And fa < 15000 Then b_qs = 0.45 - 0.1 * (fa - 10000) / 5000
                        If (fa >= 15000) And fa < 20000 Then b_qs = 0.35 - 0.05 * (fa - 15000) / 5000
                        If (fa >= 20000) And fa < 30000 Then b_qs = 0.3 - 0.1 * (fa - 20000) / 10000
                    End If
                Else
                    ' For bored piles, i is the tip resistance R in kPa derived from qc, with
                    ' separate branches by soil. For example, non-sandy qc = 6000 gives 900 + 300
                    ' × 1000/2500 = 1020.
                    If nn = "Песчаный" Then
                        If fa < 1000 Then
                            i = 0
                        Else
                            If fa >= 20000 Then
                                i = 2000
                            Else
                                If (fa > 1000) And fa < 2500 Then i = 0
                                If (fa >= 2500) And fa < 5000 Then i = 0
                                If (fa >= 5000) And fa < 7500 Then i = 900 + 200 * (fa - 5000) / 2500
                                If (fa >= 7500) And fa < 10000 Then i = 1100 + 200 * (fa - 7500) / 2500
                                If (fa >= 10000) And fa < 12000 Then i = 1300 + 100 * (fa - 10000) / 2000
                                If (fa >= 12000) And fa < 15000 Then i = 1400 + 100 * (fa - 12000) / 3000
                                If (fa >= 15000) And fa < 20000 Then i = 1500 + 500 * (fa - 15000) / 5000
                            End If
                        End If
                    Else
                        If fa < 1000 Then
                            i = 200

                        Else
                            If fa >= 20000 Then
                                i = 1400
                            Else
                                If (fa >= 1000) And fa < 2500 Then i = 200 + 380 * (fa - 1000) / 1500
                                If (fa >= 2500) And fa < 5000 Then i = 580 + 320 * (fa - 2500) / 2500
                                If (fa >= 5000) And fa < 7500 Then i = 900 + 300 * (fa - 5000) / 2500
                                If (fa >= 7500) And fa < 10000 Then i = 1200 + 200 * (fa - 7500) / 2500
                                If (fa >= 10000) And fa < 12000 Then i = 1400
                                If (fa >= 12000) And fa < 15000 Then i = 1400
                                If (fa >= 15000) And fa < 20000 Then i = 1400
                            End If
                        End If
                    End If
                End If

46:
                If u > 5000 And (dsysss <> Val(SysText999) And dsysss + 1 <> Val(SysText999) And dsysss - 1 <> Val(SysText999)) Then GoTo 567
                CalcResultGrid.col = 3
                SsString = Format(b_qs, "0.0#")
                ipos = InStr(1, SsString, ",", CompareMethod.Text)
                If ipos > 0 Then
                    SsString = VB.Left(SsString, ipos - 1) + "." + VB.Right(SsString, Len(SsString) - ipos)
                End If
                If Me.Option1.Checked = True Then CalcResultGrid.Text = SsString
                ' The grid is set to end three rows past the current layer row, and the first
                ' total line is written on its last row.
                CalcResultGrid.Rows = CalcResultGrid.row + 3 : CalcResultGrid.row = CalcResultGrid.Rows - 1
                CalcResultGrid.col = 6
                SsString = Format(fi, "0.0#")
                ipos = InStr(1, SsString, ",", CompareMethod.Text)
                If ipos > 0 Then
                    SsString = VB.Left(SsString, ipos - 1) + "." + VB.Right(SsString, Len(SsString) - ipos)
                End If
                ' Total friction including f_mf goes in column 6 of the first total row, except
                ' for probe type I.
                If Combo2.SelectedIndex <> 0 Then CalcResultGrid.Text = SsString
                CalcResultGrid.col = 5
                If Combo2.SelectedIndex <> 0 Then CalcResultGrid.Text = "Итого:"
                CalcResultGrid.col = 1
                If Option1.Checked = True Then CalcResultGrid.Text = "Rs = qs*B1 ="
                If Option2.Checked = True Then CalcResultGrid.Text = "R = "
                CalcResultGrid.col = 2
                ' Driven piles show Rs = b_qs × qc; bored piles show R = i.
                If Option1.Checked = True Then SsString = Format((b_qs * fa), "0.0#")
                If Option2.Checked = True Then SsString = Format(i, "0.0#")
                ipos = InStr(1, SsString, ",", CompareMethod.Text)
                If ipos > 0 Then
                    SsString = VB.Left(SsString, ipos - 1) + "." + VB.Right(SsString, Len(SsString) - ipos)
                End If
                CalcResultGrid.Text = SsString
                CalcResultGrid.Rows = CalcResultGrid.Rows + 1 : CalcResultGrid.row = CalcResultGrid.Rows - 1
                CalcResultGrid.col = 1
                If Option1.Checked = True Then CalcResultGrid.Text = "Rs*A ="
                If Option2.Checked = True Then CalcResultGrid.Text = "R*A ="

                ' a_sv is in m², so R·A in kPa·m² comes out in kN; for example, d = 300 gives 0.09
                ' m².
                If Option1.Checked = True Then a_sv = (d_sv / 1000) ^ 2 'площадь сечения сваи
                If Option2.Checked = True Then a_sv = 3.1415 * (d_sv / 1000) ^ 2 / 4
                CalcResultGrid.col = 6

                SsString = Format(fis, "0.0#")
                ipos = InStr(1, SsString, ",", CompareMethod.Text)
                If ipos > 0 Then
                    SsString = VB.Left(SsString, ipos - 1) + "." + VB.Right(SsString, Len(SsString) - ipos)
                End If
                ' The second total row shows fis, the friction without f_mf, except for probe type
                ' I.
                If Combo2.Text <> "I" Then CalcResultGrid.Text = "| " + SsString + " |"


                CalcResultGrid.col = 2
                If Option1.Checked = True Then SsString = Format((b_qs * fa * a_sv), "0.0#")
                If Option2.Checked = True Then SsString = Format(i * a_sv, "0.0#")
                ipos = InStr(1, SsString, ",", CompareMethod.Text)
                If ipos > 0 Then
                    SsString = VB.Left(SsString, ipos - 1) + "." + VB.Right(SsString, Len(SsString) - ipos)
                End If
                CalcResultGrid.Text = SsString

                ' When Command40's caption contains the substring "стойк", side friction is
                ' dropped from Fu.
                If InStr(1, Command40.Text, "стойк") >= 1 Then fi = 0

                ' Fu = friction (with f_mf) + tip resistance × area; Option4 converts kN to tonnes
                ' by multiplying by 0.10194.
                If Option1.Checked = True Then FU = fi + (b_qs * fa * a_sv)
                If Option2.Checked = True Then FU = fi + i * a_sv
                If Option4.Checked = True Then FU = FU * 0.10194
                ' FU1 is the friction sum without f_mf and serves as the pull-out capacity.
                FU1 = fis
                If Option4.Checked = True Then FU1 = FU1 * 0.10194
                ' Jumps past the loop, so rows below the tip are never read.
                GoTo 4
            End If
            ' FU1 is also refreshed after each ordinary layer, so it holds the friction down to
            ' the last processed row even when no tip row is found.
            FU1 = fis
            If Option4.Checked = True Then FU1 = FU1 * 0.10194
            ' The current row's qc, depth and side resistance become the previous values for the
            ' next layer.
            fb = fa0
            hi = h
            rcp = rr
            ' After a split row, ii becomes 1, so the zone factor stops applying from the next
            ' layer on.
            If ii = 2 And h = b1_prazvo Then ii = 1 : ii_otr = 0
            If ii = 2 And h > b1_prazvo Then ii = 1 : iu = iu - 1 : ii_otr = 1
        Next iu
4:
        ' If fa is still 0 here, the tip block never ran: no sounding points surround the tip
        ' within the required distances.
        If fa = 0 And Option1.Checked = True Then
            ' In interactive mode, the caption check skips the message and goes straight to the
            ' output. In batch mode, code 8 or 9 is set for piles whose caption lacks the
            ' substring, and code 13 when the substring is present and Check9 on PileCapacityForm
            ' is clear.
            If InStr(1, Command40.Text, "стойк") >= 1 And Tm44Index = 0 Then GoTo 5234
            If Tm44Index = 1 And InStr(1, Command40.Text, "стойк") = 0 Then NnZIndex = 8
            If Tm44Index = 0 Then
                MsgBox("Расчет не может быть выполнен, так как не заданы точки зондирования на участке, расположенном в пределах одного диаметра d выше и четырех диаметров ниже отметки острия проектируемой сваи (где d - сторона квадратного сечения сваи).", MsgBoxStyle.Exclamation, "Исходные данные")
            End If
            If Tm44Index = 1 And PileCapacityForm.Check9.Checked = False And InStr(1, Command40.Text, "стойк") >= 1 Then NnZIndex = 13
        End If

        If fa = 0 And Option2.Checked = True Then
            If InStr(1, Command40.Text, "стойк") >= 1 And Tm44Index = 0 Then GoTo 5234
            If Tm44Index = 1 And InStr(1, Command40.Text, "стойк") = 0 Then NnZIndex = 9
            If Tm44Index = 0 Then
                MsgBox("Расчет не может быть выполнен, так как не заданы точки зондирования на участке, расположенном в пределах одного диаметра d выше и двух диаметров ниже отметки низа проектируемой сваи (где d - диаметр сваи).", MsgBoxStyle.Exclamation, "Исходные данные")
            End If
            If Tm44Index = 1 And PileCapacityForm.Check9.Checked = False And InStr(1, Command40.Text, "стойк") >= 1 Then NnZIndex = 13
        End If
5234:
        ' The same caption check sets the reported Fu to 0, leaving only the pull-out values.
        If InStr(1, Command40.Text, "стойк") >= 1 Then FU = 0
        ' nn is reused here as the unit suffix.
        If Option4.Checked = True Then nn = "т"
        If Option4.Checked = False Then nn = "kH"
        Label10.ForeColor = System.Drawing.ColorTranslator.FromOle(&H808000)
        Label10.Text = " Fu = " + Format(FU, "0.0#") + nn
        Label100.ForeColor = System.Drawing.ColorTranslator.FromOle(&H808000)
        Label100.Text = " Fu(отрыв) = " + Format(FU1, "0.0#") + nn
        ' Text1(9) is forced to "1", so its divisor has no effect and the zero warning in the Else
        ' branch is not reached from this path.
        Text1(9).Text = "1"
        If Val(Text1(9).Text) <> 0 Then
            ' Design compressive capacity is Fd = Fu / 1.25; NnZ keeps it in tonnes whichever unit
            ' is displayed.
            p = FU / Val(Text1(9).Text) / 1.25
            Label13.ForeColor = System.Drawing.ColorTranslator.FromOle(&H800000)
            Label13.Text = " Fd = " + Format(p, "0.0#") + nn
            NnZ = p
            If Option4.Checked = False Then NnZ = NnZ * 0.10194
            ' FiOtrZ was summed from kN values and never scaled by Option4, so it is always
            ' converted to tonnes here.
            FiOtrZ = FiOtrZ * 0.10194
            Label18.ForeColor = System.Drawing.ColorTranslator.FromOle(&H800000)
            ' Feq is Fd multiplied by the factor in Text1(4).
            Label18.Text = " Feq = " + Format(p * Val(Text1(4).Text), "0.0#") + nn
            ' A pile count below 1 is raised to 1. The count then picks the pull-out factor: 1–5 →
            ' 1.6, 6–10 → 1.5, 11–20 → 1.4, 21 or more → 1.25; a value between bands, such as 5.5,
            ' leaves oc at "1".
            If Val(Text1(8).Text) < 1 Then Text1(8).Text = "1"
            If Val(Text1(8).Text) >= 21 Then oc = "1.25"
            If Val(Text1(8).Text) >= 11 And Val(Text1(8).Text) <= 20 Then oc = "1.4"
            If Val(Text1(8).Text) >= 6 And Val(Text1(8).Text) <= 10 Then oc = "1.5"
            If Val(Text1(8).Text) >= 1 And Val(Text1(8).Text) <= 5 Then oc = "1.6"
            ' Pull-out Fd = friction without f_mf / oc. For example, FU1 = 500 kN with 8 piles
            ' gives 500 / 1.5 = 333.33.
            p = FU1 / Val(Text1(9).Text) / Val(oc)
            Label130.ForeColor = System.Drawing.ColorTranslator.FromOle(&H800000)
            Label130.Text = " Fd(отрыв) = " + Format(p, "0.0#") + nn
            ' NnZv stores the pull-out Fd in tonnes.
            NnZv = p
            If Option4.Checked = False Then NnZv = NnZv * 0.10194
            Label180.ForeColor = System.Drawing.ColorTranslator.FromOle(&H800000)
            Label180.Text = " Feq(отрыв) = " + Format(p * Val(Text1(4).Text), "0.0#") + nn
        Else
            Label13.ForeColor = System.Drawing.Color.Red
            Label13.Text = "Yg = 0 !"
        End If

        ms_color()
        GridOne.Visible = True
        CalcResultGrid.Visible = True
        ' And binds tighter than Or, so the report is built when this form's Check1 is ticked in
        ' interactive mode, or Form1's Check1 in batch mode; otherwise the handler ends.
        If Me.Check1.CheckState = CheckState.Checked And Tm44Index = 0 Or Form1.Check1.CheckState = CheckState.Checked And Tm44Index <> 0 Then


            ReportRichText.Text = ""
            ' The header and input section of the report repeat the values used above; each of the
            ' two table headings is followed only by blank lines in this text.
            rrr = "[ Расчет несущей способности сваи по результатам зондирования по СП24.13330.2021 раздел 7.3 ]" + al + al
            rrr = rrr + "Исходные данные:" + al

            If Option1.Checked = True Then
                rrr = rrr + "Точка зондирования: " + Combo9.Text + al
                rrr = rrr + "Тип сваи: забивная железобетонная" + al
                rrr = rrr + "Размер сечения сваи d = " + Text1(0).Text + "мм" + al
                rrr = rrr + "Тип зонда по ГОСТ 19912: " + Combo2.Text + al
                If Combo2.SelectedIndex = 0 Then
                    rrr = rrr + "Среднее значение сопротивления грунта на боковой поверхности зонда, определяемое как частное от деления измеренного общего сопротивления грунта на боковой поверхности зонда на площадь его боковой поверхности в пределах от поверхности грунта в точке зондирования до уровня расположения нижнего конца сваи в выбранном несущем слое fs = " + Text1(1).Text + "кПа" + al
                    rrr = rrr + "Тип грунта: " + Combo3.Text + al
                End If
            Else
                rrr = rrr + "Тип сваи: " + Option2.Text + al
                rrr = rrr + "Способ бетонирования: " + Combo4.Text + al
                rrr = rrr + "Диаметр сваи d = " + Text1(0).Text + "мм" + al
            End If
            rrr = rrr + "Абс. отметка поверхности : " + Text1(3).Text + "м" + al
            rrr = rrr + "Абс. отметка верха сваи,м : " + Text1(5).Text + "м" + al
            rrr = rrr + "Длина сваи L : " + Text1(2).Text + "мм" + al + al
            rrr = rrr + "Таблица. Результаты зондирования" + al + al + al + al

            rrr = rrr + "Таблица. Результаты расчета" + al + al + al + al

            ' a_sv is assigned only inside the tip block, so it reads 0 when no tip row was found.
            rrr = rrr + "Площадь сечения сваи А = " + Format(a_sv, "0.0##") + "м2" + al
            ' Formula lines are chosen by pile type and probe type. The Fu lines are left out when
            ' the caption check holds, while the friction lines are always written.
            If Option1.Checked = True And Combo2.SelectedIndex = 0 Then
                rrr = rrr + "Коэффициенты В1 и B2 приняты по таблице 7.16" + al
                rrr = rrr + txttrrr + al
                rrr = rrr + "Периметр сечения u = " + Format(d_sv / 1000 * 4, "0.0##") + "м" + al
                rrr = rrr + "Длина сваи в грунте h = " + Format(iu1 / 1000, "0.0##") + "м" + al

                If InStr(1, Command40.Text, "стойк") = 0 Then
                    If Option3.Checked = True Then rrr = rrr + "По формуле (7.27) Fu = Rs*A+B2*fs*h*u = " + Format(FU, "0.0##") + "kH" + al
                    If Option4.Checked = True Then rrr = rrr + "По формуле (7.27) Fu = Rs*A+B2*fs*h*u = " + Format(FU, "0.0##") + "т" + al
                End If

                If Option3.Checked = True Then rrr = rrr + "По формуле (7.27) Fu'(трение) = B2*fs*h*u = " + Format(FU1, "0.0##") + "kH" + al
                If Option4.Checked = True Then rrr = rrr + "По формуле (7.27) Fu'(трение) = B2*fs*h*u = " + Format(FU1, "0.0##") + "т" + al
            End If

            If Option1.Checked = True And Combo2.SelectedIndex >= 1 Then
                rrr = rrr + "Коэффициенты В1 и Bi приняты по таблице 7.16" + al
                rrr = rrr + "Периметр сечения u = " + Format(d_sv / 1000 * 4, "0.0##") + "м" + al
                rrr = rrr + "Длина сваи в грунте h = " + Format(iu1 / 1000, "0.0##") + "м" + al

                If InStr(1, Command40.Text, "стойк") = 0 Then
                    If Option3.Checked = True Then rrr = rrr + "По формуле (7.27) Fu = Rs*A+Bi*fsi*hi*u = " + Format(FU, "0.0##") + "kH" + al
                    If Option4.Checked = True Then rrr = rrr + "По формуле (7.27) Fu = Rs*A+Bi*fsi*hi*u = " + Format(FU, "0.0##") + "т" + al
                End If

                If Option3.Checked = True Then rrr = rrr + "По формуле (7.27) Fu'(трение) = Bi*fsi*hi*u = " + Format(FU1, "0.0##") + "kH" + al
                If Option4.Checked = True Then rrr = rrr + "По формуле (7.27) Fu'(трение) = Bi*fsi*hi*u = " + Format(FU1, "0.0##") + "т" + al
            End If

            If Option2.Checked = True Then
                rrr = rrr + "Значения R и fi приняты по таблице 7.17" + al
                rrr = rrr + "Периметр сечения u = " + Format(d_sv / 1000 * 3.1415, "0.0##") + "м" + al
                rrr = rrr + "Длина сваи в грунте h = " + Format(iu1 / 1000, "0.0##") + "м" + al

                If InStr(1, Command40.Text, "стойк") = 0 Then
                    If Option3.Checked = True Then rrr = rrr + "По формуле (7.31) Fu = R*A+Yr,f*fi*hi*u = " + Format(FU, "0.0##") + "kH" + al
                    If Option4.Checked = True Then rrr = rrr + "По формуле (7.31) Fu = R*A+Yr,f*fi*hi*u = " + Format(FU, "0.0##") + "т" + al
                End If

                If Option3.Checked = True Then rrr = rrr + "По формуле (7.31) Fu'(трение) = Yr,f*fi*hi*u = " + Format(FU1, "0.0##") + "kH" + al
                If Option4.Checked = True Then rrr = rrr + "По формуле (7.31) Fu'(трение) = Yr,f*fi*hi*u = " + Format(FU1, "0.0##") + "т" + al

            End If


            ' The compressive section is written only when the caption lacks the substring, using
            ' the same 1.25 factor as the label above.
            If InStr(1, Command40.Text, "стойк") = 0 Then
                rrr = rrr + "Коэффициент надежности по грунту (прижим) Yc,g = 1.25" + al
            End If
            If InStr(1, Command40.Text, "стойк") = 0 Then rrr = rrr + "По формуле (7.2) допустимая нагрузка на сваю на прижим:" + al
            If Val(Text1(9).Text) <> 0 And InStr(1, Command40.Text, "стойк") = 0 Then
                If Option3.Checked = True Then rrr = rrr + "Fd(прижим) = Fu/Yc,g = " + Format(FU / Val(Text1(9).Text) / 1.25, "0.0##") + "kH" + al
                If Option4.Checked = True Then rrr = rrr + "Fd(прижим) = Fu/Yc,g = " + Format(FU / Val(Text1(9).Text) / 1.25, "0.0##") + "т" + al
            Else
                If InStr(1, Command40.Text, "стойк") = 0 Then rrr = rrr + "Yn = 0!" + al
            End If

            ' The pull-out factor is picked again with the same bands as above, so the report
            ' matches the labels.
            If Val(Text1(8).Text) >= 21 Then oc = "1.25"
            If Val(Text1(8).Text) >= 11 And Val(Text1(8).Text) <= 20 Then oc = "1.4"
            If Val(Text1(8).Text) >= 6 And Val(Text1(8).Text) <= 10 Then oc = "1.5"
            If Val(Text1(8).Text) >= 1 And Val(Text1(8).Text) <= 5 Then oc = "1.6"
            rrr = rrr + "Количество свай в кусте = " + Text1(8).Text + al
            rrr = rrr + "Коэффициент надежности по грунту (выдергивание) Yc,g = " + oc + al
            If Val(Text1(9).Text) <> 0 Then
                If Option3.Checked = True Then rrr = rrr + "Fd(выдергивание) = Fu/Yc,g = " + Format(FU1 / Val(Text1(9).Text) / Val(oc), "0.0##") + "kH" + al
                If Option4.Checked = True Then rrr = rrr + "Fd(выдергивание) = Fu/Yc,g = " + Format(FU1 / Val(Text1(9).Text) / Val(oc), "0.0##") + "т" + al
            Else
                rrr = rrr + "Yn = 0!" + al
            End If
            ReportRichText.Text = rrr


            Call inpic()

            ' In interactive mode, Form3 is shown and loads a rich-text file from the folder in
            ' Form1.Text14. Any error while loading jumps to 546 and shows the load failure
            ' message.
            If Tm44Index = 0 Then
                b_wall = 2 : Form3.Show()
                On Error GoTo 546
                Form3.RichTextBox1.LoadFile(Form1.Text14.Text + "z$_zenmetro_system.rrr")

                Form3.Frame1.Text = "Расчет несущей способности сваи по грунту по результатам зондирования"
                On Error GoTo 0
            End If
        Else
            Exit Sub
        End If
        ' A normal exit keeps the error message below from running.
        Exit Sub
546:
        MsgBox("Не могу загрузить расчет несущей способности сваи по грунту !", MsgBoxStyle.Critical, "Расчет")

    End Sub
End Class
