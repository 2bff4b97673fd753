' Lays out the piles of a pile cap in plan, draws them, shares the total vertical load and moments
' among them, and checks the cap slab for punching by its four corner piles. setka reads the cap,
' pile and load fields from the form and validates them. It then walks the pile positions twice:
' the first pass places and draws each pile and collects offsets, sums of squares and the farthest
' pile in each quadrant. The second pass needs those finished sums to compute each pile's load.
' Those loads then feed the face moments, the section load lists and the corner punching checks
' written to ReportBox. Results pass to and from the called helpers through form-level fields, and
' the second plan image built here is handed to ReleasePlanImage before the method leaves.
Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole layout and check in one call and returns nothing. A failed input check shows
    ''' a message and sets ierror to 1, which also makes the next call return at its first line.
    ''' With b_contr_rasch_plita True it runs as a quiet re-check: input tests, drawing and report
    ''' headers are skipped, and the loads saved by the last full run in zapom2 (and zapom1 for the
    ''' table moments) are read back. With _handlingSuspended = 1 most drawing is skipped and the
    ''' method returns once the pile counts and sums are known.
    ''' </summary>
    Private Sub setka()

        Dim dzz, dztt, dz0, a1, b, dxkc, dykc, dxx, dxx1, dyy, dyy1, dsro2_0 As Single
        Dim dsp2, dxogx1, dyogy1, ddmx, ddmx11, ddmx12, ddmy, ddmy11, ddmy12 As Single
        Dim z1, x, y, r, rx1, ry1, dxl, dyl, dxp, dyp, dsumx1, dsumy1, cosn2, dqz As Single
        Dim ddmrx11, ddmrx12, ddmrx13, ddmrx14, ddmry11, ddmry12, ddmry13, ddmry14 As Single
        Dim dysnp1, dsnp2, dslp2, dspp2 As Single
        Dim b01, c01, c0001, b1, b02, c02, c0002, b2, Rb2up, Rb2up1 As Single
        Dim isrosk, regb, ik1, ik2, iks, iksr, iksv1, iks_all, iksv_all As Short
        Dim i_q, i_q0, iqwq, im, ia, z2, z3, iznx1, izny1, ikress_wall As Short
        Dim a7, b7, sros19 As String
        ' b_rast records that the edge clearances drast_sleva, drast_sprava, drast_snizu and
        ' drast_sverhu have been seeded. The first counted pile sets them directly; each later
        ' pile can only lower them.
        Dim b_rast As Boolean = False

        ' A failure left by an earlier call keeps ierror = 1, and the method then does nothing at
        ' all; nothing in this method sets ierror back to 0.
        If ierror = 1 Then Exit Sub
        isrosk = 1

        On Error GoTo 835

        On Error GoTo 0

        ' regb is the selected base type index. Values 0 (or -1 with nothing selected) and 5 take
        ' the pedestal branches below, 1 and 2 replace the load with the wall values, and 1 to 4
        ' choose the wall wording in the messages about the footprint.
        regb = Combo14.SelectedIndex

        ' The quadrant flags ifns1 to ifns4 and the nearest-distance trackers nlx_l, nlx_r, nly_u
        ' and nly_d are rebuilt from nothing by the first placement pass; a tracker at zero means
        ' no pile has been seen short of that band edge yet.
        ifns1 = 0
        ifns2 = 0
        ifns3 = 0
        ifns4 = 0
        nlx_l = 0
        nlx_r = 0
        nly_u = 0
        nly_d = 0
        ' nrx and nry widen the moment arms and the face tolerances of the face loops by half of
        ' _Text2_20 and _Text2_21. They apply only when _Text2_22 reads as zero or m_moment_plita
        ' is checked, and are zero otherwise. Example: 0.6 and 0.4 give nrx = 0.3 and nry = 0.2.
        If Val(_Text2_22.Text) = 0 Or m_moment_plita.Checked Then
            nrx = Val(_Text2_20.Text) / 2
            nry = Val(_Text2_21.Text) / 2
        Else
            nrx = 0
            nry = 0
        End If

        ' Check1 selects a white background for the plan picture; otherwise the picture box gets a
        ' system colour, except during a re-check, which leaves the background as it is.
        If Check1.CheckState = CheckState.Checked Then
            Picture1.BackColor = Color.White
        Else
            If b_contr_rasch_plita = False Then Picture1.BackColor = ColorTranslator.FromOle(-2147483633)
        End If

        ' The material report starts empty on a full run; a re-check leaves the existing text in
        ' place, and the punching lines written later are appended to it.
        If b_contr_rasch_plita = False Then ReportBox.Text = ""
        ' The corner offsets start at zero. Zero in both parts of a pair later means that no pile
        ' was found in that quadrant: no corner marker is drawn and its corner load stays zero, so
        ' its punching check takes the uplift branch.
        ddmrx11 = 0
        ddmrx12 = 0
        ddmrx13 = 0
        ddmrx14 = 0
        dxogx = 0
        dxogx = 0
        ddmry11 = 0
        ddmry12 = 0
        ddmry13 = 0
        ddmry14 = 0
        srb2 = ""
        dysnp1 = 0
        dsnp2 = 0
        dslp2 = 0
        dspp2 = 0
        ' iksvcoor indexes coorx1, coory1 and coorp. It is counted up from zero in each pass in
        ' the same order, so one index ties a pile's position from the first pass to its load from
        ' the second.
        iksvcoor = 0
        ' Field 5 becomes _capSideY, the cap size in Y. It is also halved as the Y position of a
        ' single row, so it is rejected here even before the other size checks.
        If Val(Text2(5).Text) = 0 Then
            ik1 = MsgBox("Введите значение Y !", MsgBoxStyle.Critical, "Исходные данные")
            ' Setting ierror = 1 stops this call and blocks later calls at the top of the method;
            ' every input message below follows the same pattern.
            ierror = 1
            Exit Sub
        End If
        If _handlingSuspended = 0 And b_contr_rasch_plita = False Then
            If Check1.CheckState = CheckState.Unchecked Then
                ' The main canvas graf_ is cleared only on a full, unsuspended run, to light grey
                ' or to white to match Check1.
                graf_.Clear(ColorTranslator.FromOle(RGB(224, 224, 224)))
            End If
            If Check1.CheckState = CheckState.Checked Then
                graf_.Clear(Color.White)
            End If
            Picture1.BackgroundImageLayout = ImageLayout.None
        End If
        ' The cap plan sizes are taken here, before smeshen, cmb14_w and prov1_ are called, and
        ' are used for every position and offset below.
        _capSideX = Val(Text2(6).Text)
        _capSideY = Val(Text2(5).Text)

        Call smeshen()

        Call cmb14_w()
        If Not dsys6 = 1 Then
            Call VerifyRegistration()
        End If
        ' And binds tighter than Or, so prov1_ runs whenever the method is not suspended, or when
        ' MenuItems(0) is unchecked outside a re-check. A result of 382 is not treated as a
        ' failure here: the old ierror is put back and the layout stops quietly. A result of 1
        ' stops it with the error kept.
        If _handlingSuspended = 0 Or MenuItems(0).Checked = False And b_contr_rasch_plita = False Then
            ik2 = ierror
            Call prov1_()
            If ierror = 382 Then
                ierror = ik2
                Exit Sub
            End If
            If ierror = 1 Then Exit Sub
        End If
        If Not dsys66 = 1 Then
            Call VerifyRegistration()
        End If
        If b_contr_rasch_plita = False Then
            ' A pile count below the row count would leave rows without piles, so it is refused.
            ' Val turns empty or non-numeric text into 0, so two empty fields pass this test and
            ' are caught by the later checks.
            If Val(Text2(0).Text) < Val(Text2(4).Text) Then
                ik1 = MsgBox("Количество рядов не должно превышать количество свай !", MsgBoxStyle.Critical, "Исходные данные")
                ierror = 1
                Exit Sub
            End If
            If Val(Text1(2).Text) <= 0 Then
                ik1 = MsgBox("Задайте шаг арматуры в плитной части ростверка !", MsgBoxStyle.Critical, "Исходные данные")
                ierror = 1
                Exit Sub
            End If

            ' This repeats the Y test above for X as well. A re-check skips all three tests and
            ' uses the values left by the full run.
            If _capSideX = 0 Or _capSideY = 0 Then
                ik1 = MsgBox("Укажите размеры ростверка !", MsgBoxStyle.Critical, "Исходные данные")
                ierror = 1
                Exit Sub
            End If
        End If

        If _handlingSuspended = 0 And b_contr_rasch_plita = False Then Call risog()

        ' The second plan image is sized to the client area of kust.SchemePicture, so its scale ds1 and
        ' height i_zh1 must match that control.
        Dim p1 As New Bitmap(kust.SchemePicture.ClientRectangle.Width, kust.SchemePicture.ClientRectangle.Height)
        Dim gr1 As Graphics = Graphics.FromImage(p1)
        ' gr1 draws onto p1, the copy of the plan for the kust window. It is cleared to white only
        ' when the copy will be filled, which needs iregs > 0, no suspension and iarm_sva = 0; the
        ' same test guards each gr1 drawing call below.
        If iregs > 0 And _handlingSuspended = 0 And iarm_sva = 0 And b_contr_rasch_plita = False Then gr1.Clear(Color.White)

        ' iks is the number of piles to place and iksr the number of rows; iks1 counts the
        ' positions visited in the current pass and is compared with iks to end placement.
        iks = Val(Text2(0).Text)
        iks1 = 0
        iksr = Val(Text2(4).Text)
        If b_contr_rasch_plita = False Then
            If iksr = 0 Then
                ik1 = MsgBox("Укажите количество рядов !", MsgBoxStyle.Critical, "Исходные данные")
                ierror = 1
                ReleasePlanImage(gr1, p1)
                Exit Sub
            End If
            ' In the staggered layout (ArrangementMenuItems(1)) even rows are shifted by half a
            ' spacing and drop their last position, so the row count must be odd. Fix(n / 2) = n /
            ' 2 holds only for even n, so 4 rows fail and 5 pass.
            If Fix(iksr / 2) = iksr / 2 And ArrangementMenuItems(1).Checked = True Then
                ik1 = MsgBox("При шахматной раскладке количество рядов должно быть нечетным !", MsgBoxStyle.Critical, "Исходные данные")
                ierror = 1
                ReleasePlanImage(gr1, p1)
                Exit Sub
            End If
        End If
        ' iksv1, the positions per row, is iks / iksr converted to Short, which rounds to the
        ' nearest whole number with halves going to the even one. Example: 12 piles in 3 rows give
        ' 4; 7 piles in 2 rows give 3.5, which becomes 4.
        iksv1 = iks / iksr
        If iksv1 < CShort(iks / iksr) Then iksv1 = iksv1 + 1
        i_q0 = 0
        b7 = ""
        If b_contr_rasch_plita = False Then
            ' Field 10 must hold three values split by slashes, such as 1.2/2.5/0.8. The leading
            ' value is what Val(Text2(10).Text) reads throughout this method; dgl takes the text
            ' after the first slash and dhsv the text after the second. Val stops at the next
            ' slash, so "2.5/0.8" gives dgl = 2.5. Without a second slash b7 never reaches "ok"
            ' and the run stops.
            For ik1 = 1 To Len(Text2(10).Text)
                a7 = Mid(Text2(10).Text, ik1, 1)
                If a7 = "/" And b7 = "" Then
                    a7 = Microsoft.VisualBasic.Right(Text2(10).Text, Len(Text2(10).Text) - ik1)
                    dgl = Val(a7)
                    b7 = "yes"
                Else
                    If a7 = "/" And b7 = "yes" Then
                        a7 = Microsoft.VisualBasic.Right(Text2(10).Text, Len(Text2(10).Text) - ik1)
                        dhsv = Val(a7)
                        b7 = "ok"
                        Exit For
                    End If
                End If
644:
                a7 = ""
            Next ik1
            If Not b7 = "ok" Then
                ik1 = MsgBox("Нехватает данных по высотам !", MsgBoxStyle.Critical, "Исходные данные")
                ierror = 1
                ier = 1
                ReleasePlanImage(gr1, p1)
                Exit Sub
            End If
        End If

        ' dss is the pile size in plan: the side of the drawn square or the diameter of the drawn
        ' circle, and the pile width used in the clearances, face tests and punching distances
        ' below.
        dss = Val(Text2(3).Text)
        ' drms is the spacing between positions in a row: the X size less twice the edge distance
        ' in field 12, over the gaps between iksv1 positions. Example: X = 3.0, edge 0.4 and 4 per
        ' row give 2.2 / 3 = 0.733. One position per row sets it to zero instead of dividing by
        ' zero.
        If Not iksv1 = 1 Then
            drms = (_capSideX - 2 * Val(Text2(12).Text)) / (iksv1 - 1)
        Else
            drms = 0
        End If
        ' drmr is the spacing between rows in Y, found the same way from the Y size and the edge
        ' distance in field 11; a single row sets it to zero.
        If Not iksr = 1 Then
            drmr = (_capSideY - 2 * Val(Text2(11).Text)) / (iksr - 1)
        Else
            drmr = 0
        End If
        ' The sums of squared offsets and the largest offsets restart here for the first pass; the
        ' second pass resets them again before it rebuilds them.
        dsumx = 0
        dsumy = 0
        dsumx_max = 0
        dsumy_max = 0
        ' A re-check skips the volume and cost block and goes straight to the footprint check,
        ' keeping dsro and dsrog as the last full run left them.
        If b_contr_rasch_plita = True Then GoTo 83484
        ' dsro is the concrete volume: the cap plan area over the field 10 height less field 22,
        ' plus Val(Command30(1).Text) blocks of field 20 × field 21 × field 22. Val reads only the
        ' leading digit of a label such as "2X", giving 2. Example: 3 × 2 × (1.2 − 0.3) + 0.3 ×
        ' (0.6 × 0.4) × 2 = 5.544.
        dsro = (_capSideX * _capSideY) * (Val(Text2(10).Text) - Val(Text2(22).Text)) + (Val(Text2(22).Text)) * (Val(Text2(20).Text) * Val(Text2(21).Text)) * Val(Command30(1).Text)

        ' With m_podbor1(8), dsro2 adds the pile volume over _grillageLength: square sections for
        ' DrivenPileItem, round ones of area 3.1415 · d² / 4 otherwise. Example: 9 square piles of
        ' 0.3 and length 10 add 0.09 × 9 × 10 = 8.1.
        If m_podbor1(8).Checked = True Then
            If DrivenPileItem.Checked = True Then dsro2 = dsro + ((Val(Text2(3).Text) * Val(Text2(3).Text)) * Val(Text2(0).Text)) * _grillageLength
            If DrivenPileItem.Checked = False Then dsro2 = dsro + (Val(Text2(3).Text) ^ 2) * 3.1415 / 4 * _grillageLength * Val(Text2(0).Text)
        End If
        ' m_podbor1(9) replaces dsro2 with the cap plan area alone; with neither item checked
        ' dsro2 keeps the value it already had.
        If m_podbor1(9).Checked = True Then dsro2 = _capSideX * _capSideY

        On Error GoTo 0
        ' While suspended with m_podbor1(10) checked, dsro2 is saved before
        ' CalculateFoundationCost and put back if that call leaves m_podbor1(10) unchecked.
        ' Outside suspension the cost routine runs on every full run.
        If _handlingSuspended = 1 And m_podbor1(10).Checked = True Then
            dsro2_0 = dsro2
            Call CalculateFoundationCost()
            If m_podbor1(10).Checked = False Then dsro2 = dsro2_0
        End If
        If Not _handlingSuspended = 1 Then Call CalculateFoundationCost()

        On Error GoTo 835

        On Error GoTo 0
        ' dsrog starts as the cap area outside the dxog × dyog footprint and becomes the volume
        ' between the cap top and the depth dgl, or zero when the cap reaches dgl. Example: (6 −
        ' 0.36) × (2.5 − 0.9) = 9.024.
        dsrog = _capSideX * _capSideY - dxog * dyog


        If dgl - (Val(Text2(10).Text) - Val(Text2(22).Text)) > 0 Then
            dsrog = dsrog * (dgl - (Val(Text2(10).Text) - Val(Text2(22).Text)))
        Else
            dsrog = 0
        End If

83484:

        ' dsrop is the cap area not covered by the dxog × dyog footprint. A negative value means
        ' the footprint is larger than the cap and stops the run, with the pedestal wording for
        ' base types 0 and 5 and the wall wording for 1 to 4. The test is skipped while
        ' ProgressBar is visible, and the area is then scaled by field 31.
        If b_contr_rasch_plita = False Or CheckedMenuItem.Checked = True Then
            dsrop = _capSideX * _capSideY - dxog * dyog
            If dsrop < 0 And ProgressBar.Visible = False Then
                If regb <= 0 Or regb = 5 Then
                    ik1 = MsgBox("Размер подколонника больше размера подошвы ростверка !", MsgBoxStyle.Critical, "Исходные данные")
                    ierror = 1
                    ier = 1
                    ReleasePlanImage(gr1, p1)
                    Exit Sub
                End If
                If regb > 0 And regb < 5 Then
                    ik1 = MsgBox("Размер вертикальной стенки в плане больше размера подошвы !", MsgBoxStyle.Critical, "Исходные данные")
                    ierror = 1
                    ier = 1
                    ReleasePlanImage(gr1, p1)
                    Exit Sub
                End If
            End If
            dsrop = dsrop * Val(Text2(31).Text)
        End If

        On Error GoTo 835

        ' A full run calls nagrsv and stores the nine values dsvnv to dsvmr in zapom2(0..8); a
        ' re-check reads them back instead, so it repeats the layout with the values of the last
        ' full run.
        If Not b_contr_rasch_plita Then


            Call nagrsv()

            zapom2(0) = dsvnv
            zapom2(1) = dsvmn
            zapom2(2) = nq_na_m2
            zapom2(3) = dsvnn
            zapom2(4) = dsvmv
            zapom2(5) = dsvnl
            zapom2(6) = dsvml
            zapom2(7) = dsvnr
            zapom2(8) = dsvmr

        Else
            dsvnv = zapom2(0)
            dsvmn = zapom2(1)
            nq_na_m2 = zapom2(2)
            dsvnn = zapom2(3)
            dsvmv = zapom2(4)
            dsvnl = zapom2(5)
            dsvml = zapom2(6)
            dsvnr = zapom2(7)
            dsvmr = zapom2(8)

        End If

92386:
        If SysText1 = "" And SysText2 = "" And SysText3 = "" And SysText4 = "" Then GoTo 92386

        If b_contr_rasch_plita = False Then Call pr_smesh()


        ' iksv counts the piles kept by this pass, from none.
        iksv = 0
        ' dxk1 and dyk1 collect the largest |X| and |Y| offsets from the cap centre among piles
        ' read from Grid1.
        dxk1 = 0
        dyk1 = 0

        ' With a pile field (bpole) each Grid1 row from 1 on holds one pile; the cursor starts at
        ' row 1 and moves one row per visited position.
        If Grid1.Rows > 1 Then Grid1.Row = 1
        ' Rows go up in Y: b starts at the edge distance in field 11, or at the middle of the Y
        ' size for a single row, and grows by drmr. Each row starts in X at the edge distance in
        ' field 12, or at the middle of field 6 when every row holds one pile.
        For i_q = 1 To iksr
            If iksr = Val(Text2(0).Text) Then
                a1 = Val(Text2(6).Text) / 2
            Else
                a1 = Val(Text2(12).Text)
            End If
            If i_q = 1 Then
                If iksr = 1 Then
                    b = Val(Text2(5).Text) / 2
                Else
                    b = Val(Text2(11).Text)
                End If
            End If

            ' Staggered layout: even rows start half a spacing further along X. Example: drms =
            ' 1.0 moves the first pile of row 2 from 0.4 to 0.9.
            If ArrangementMenuItems(1).Checked = True And i_q / 2 = Fix(i_q / 2) Then a1 = a1 + drms / 2
            If i_q > 1 Then b = b + drmr
            ' dn, set once on the first row, is the total vertical load on the cap: the column
            ' load (field 1 for ireg = 1, field 14 for ireg = 0) plus fndop, the two volume
            ' weights with a factor 1.1 and dsrop, less n_davlen_vody. Example: 200 + 0 + 5.544 ×
            ' 2.5 × 1.1 + 9.024 × 1.8 × 1.1 + 0 − 0 ≈ 233.1.
            If i_q = 1 And ireg = 1 Then dn = Val(Text2(1).Text) + fndop + dsro * Val(LayerMenuArray(0).Text) * 1.1 + dsrog * Val(Text2(30).Text) * 1.1 + dsrop - n_davlen_vody
            If i_q = 1 And ireg = 0 Then dn = Val(Text2(14).Text) + fndop + dsro * Val(LayerMenuArray(0).Text) * 1.1 + dsrog * Val(Text2(30).Text) * 1.1 + dsrop - n_davlen_vody
            ' The moments of the load set, as the combination table's are taken below: the moment
            ' and shear at the top (RqnMc*1), the moment at the base of the cap over its height
            ' (dmx_, dmy_) and at the pile tips (qm1, qm2); the pedestal eccentricity is added at 93.
            If i_q = 1 Then
                If ireg = 1 Then RqnMcMomentX1 = Val(Text2(2).Text) + fmadop : RqnMcShearX1 = Val(Text2(8).Text) + ExtraFqa : RqnMcMomentY1 = Val(Text2(7).Text) + ExtraFmb : RqnMcShearY1 = Val(Text2(9).Text) + ExtraFqb
                If ireg = 0 Then RqnMcMomentX1 = Val(Text2(15).Text) + fmadop : RqnMcShearX1 = Val(Text2(17).Text) + ExtraFqa : RqnMcMomentY1 = Val(Text2(16).Text) + ExtraFmb : RqnMcShearY1 = Val(Text2(18).Text) + ExtraFqb
                ' dmx_ keeps the sign, used by the combined mode and isinmx, while dmx is its
                ' magnitude. Example: moment 30, shear 10 and a field 10 height of 1.2 give dmx_ =
                ' 42; with _grillageLength = 10, qm1 = 30 + 10 × 11.2 = 142.
                dmx_ = RqnMcMomentX1 + RqnMcShearX1 * Val(Text2(10).Text) : dmx = Math.Abs(dmx_) : isinmx = Math.Sign(dmx_)
                dmy_ = RqnMcMomentY1 + RqnMcShearY1 * Val(Text2(10).Text) : dmy = Math.Abs(dmy_) : isinmy = Math.Sign(dmy_)
                qm1 = Math.Abs(RqnMcMomentX1 + RqnMcShearX1 * (_grillageLength + Val(Text2(10).Text))) : qm1_1 = qm1
                qm2 = Math.Abs(RqnMcMomentY1 + RqnMcShearY1 * (_grillageLength + Val(Text2(10).Text))) : qm2_1 = qm2
            End If
            ' For base type 5, the same total is kept without the 1.1 factors. _totalLoadN1 is
            ' that total with the column load taken out.
            If regb = 5 Then
                If i_q = 1 And ireg = 1 Then
                    _totalLoadN = Val(Text2(1).Text) + fndop + dsro * Val(LayerMenuArray(0).Text) + dsrog * Val(Text2(30).Text) - n_davlen_vody
                    _totalLoadN1 = _totalLoadN - Val(Text2(1).Text)
                End If

                If i_q = 1 And ireg = 0 Then
                    _totalLoadN = Val(Text2(14).Text) + fndop + dsro * Val(LayerMenuArray(0).Text) + dsrog * Val(Text2(30).Text) - n_davlen_vody
                    _totalLoadN1 = _totalLoadN - Val(Text2(14).Text)

                End If

            End If
            ' For base types 1 and 2 the whole-cap load is replaced by n_nwalls on every row, so
            ' the wall load stands in for the sum built above.
            If regb = 1 Or regb = 2 Then dn = n_nwalls

            If syscheck = "" Then GoTo 83484

            ' When the os options or PileCapacityForm.Check9 ask for it, the selected PileGrid row
            ' (row 1 when the grid has one row or none is selected) goes into ipris before priss,
            ' i_trans carries the current row, and cmb14_w1 runs on row 1 only.
            If _osState = 1 And (os.Check1.CheckState = CheckState.Checked Or os.Check2.CheckState = CheckState.Checked) Or PileCapacityForm.Check9.CheckState = CheckState.Checked Then

                ia = PileGrid.Row
                If PileGrid.Rows = 1 Or ia < 1 Then ia = 1
                ipris = ia
                priss()
                i_trans = i_q
                If i_q = 1 Then Call cmb14_w1()


            End If

            If SysText11 = "" And SysText22 = "" And SysText33 = "" And SysText44 = "" Then GoTo 83484

            ' On row 1 with Check9 checked, the tip moments qm1fd_x and qm1fd_y and their moment
            ' and shear parts are set once: from the kombi table, from the wall loads for base
            ' types 1 and 2, or zero. A re-check takes them from zapom1(9..14).
            If PileCapacityForm.Check9.CheckState = CheckState.Checked And i_q = 1 Then


                If b_contr_rasch_plita = False Then

                    If regb = 1 Or regb = 2 Then
                    Else
                        ' The last row of kombi.MS1 is read: column 1 into dsp2, columns 2 and 4
                        ' into the X moment and shear, 3 and 5 into the Y ones; each moment is
                        ' carried to the tip by its shear times _grillageLength + field 10.
                        ' Example: 20 + 5 × 11.2 = 76. The cursor is saved in z3 and z2 and put
                        ' back so the table's selection does not change.
                        If Not kombi.Check2.CheckState = CheckState.Checked Then GoTo 300
                        z3 = kombi.MS1.Row
                        z2 = kombi.MS1.Col
                        kombi.MS1.Row = kombi.MS1.Rows - 1
                        kombi.MS1.Col = 1

                        dsp2 = Val(kombi.MS1.Text)

                        kombi.MS1.Col = 2
                        qm1fd_x = Val(kombi.MS1.Text)
                        RqnMcMomentX = qm1fd_x

                        kombi.MS1.Col = 4
                        qm1fd_x = qm1fd_x + ((_grillageLength + Val(Text2(10).Text)) * Val(kombi.MS1.Text))

                        RqnMcShearX = Val(kombi.MS1.Text)
                        kombi.MS1.Col = 3
                        qm1fd_y = Val(kombi.MS1.Text)
                        RqnMcMomentY = qm1fd_y
                        kombi.MS1.Col = 5
                        qm1fd_y = qm1fd_y + ((_grillageLength + Val(Text2(10).Text)) * Val(kombi.MS1.Text))

                        RqnMcShearY = Val(kombi.MS1.Text)

                        kombi.MS1.Row = z3
                        kombi.MS1.Col = z2
                        ' Jumping to label 93 passes over label 400, so values read from the table
                        ' are not stored in zapom1.
                        GoTo 93
                    End If

302:
                    ' Base types 1 and 2 fall through to label 302: dsp2 takes n_nwalls_, and the
                    ' wall moment and shear act about Y for type 1 and about X for type 2, with
                    ' the other axis set to zero. Example: moment 12, shear 3, length 10 and
                    ' height 1.2 give 12 + 3 × 11.2 = 45.6.
                    dsp2 = n_nwalls_
                    If regb = 1 Then
                        qm1fd_x = 0
                        RqnMcMomentX = 0
                        qm1fd_x = 0
                        RqnMcShearX = 0
                        qm1fd_y = n_mwalls_
                        RqnMcMomentY = qm1fd_y
                        qm1fd_y = qm1fd_y + ((_grillageLength + Val(Text2(10).Text)) * n_qwalls_)
                        RqnMcShearY = n_qwalls_
                    Else
                        qm1fd_x = n_mwalls_
                        RqnMcMomentX = qm1fd_x
                        qm1fd_x = qm1fd_x + ((_grillageLength + Val(Text2(10).Text)) * n_qwalls_)
                        RqnMcShearX = n_qwalls_
                        qm1fd_y = 0
                        RqnMcMomentY = 0
                        qm1fd_y = 0
                        RqnMcShearY = 0
                    End If
                    GoTo 400

300:

                    qm1fd_x = 0
                    qm1fd_y = 0
                    RqnMcMomentX = 0
                    RqnMcMomentY = 0

                    RqnMcShearX = 0
                    RqnMcShearY = 0
400:
                    ' The six tip values are saved for later re-checks, which read them back in
                    ' the Else branch below instead of rebuilding them.
                    zapom1(9) = qm1fd_x
                    zapom1(10) = qm1fd_y
                    zapom1(11) = RqnMcMomentX
                    zapom1(12) = RqnMcMomentY
                    zapom1(13) = RqnMcShearX
                    zapom1(14) = RqnMcShearY

                Else
                    qm1fd_x = zapom1(9)
                    qm1fd_y = zapom1(10)
                    RqnMcMomentX = zapom1(11)
                    RqnMcMomentY = zapom1(12)
                    RqnMcShearX = zapom1(13)
                    RqnMcShearY = zapom1(14)

                End If
            End If

93:
            ' i_trans is set to the current row before cmb14_w2, which is called on the first row
            ' only.
            i_trans = i_q
            If i_q = 1 Then Call cmb14_w2()
            ddmx = 0
            ddmx11 = 0
            ddmx12 = 0
            ' With ikolp = 1 the eccentricity dxogx is swapped for ixog_f / 1000 during the block
            ' below and put back from dxogx1 once it ends.
            If ikolp = 1 Then
                dxogx1 = dxogx
                dxogx = ixog_f / 1000 'Подколонник
            End If
            ' On row 1 for base types 0 and 5, a pedestal eccentricity adds N × |e| to the
            ' moments. It is positive when the Command11 label ends in "аво)" with e > 0 or in
            ' "ево)" with e < 0 outside combined mode, or when e > 0 in combined mode; otherwise
            ' negative. Example: N = 200 and e = 0.15 add 30.
            If Not dxogx = 0 And i_q = 1 And (regb <= 0 Or regb = 5) Then
                If (Microsoft.VisualBasic.Right(Command11.Text, 4) = "аво)" And dxogx > 0 Or Microsoft.VisualBasic.Right(Command11.Text, 4) = "ево)" And dxogx < 0) And CombinedModeItem.Checked = False Or dxogx > 0 And CombinedModeItem.Checked = True Then
                    ddmx11 = Val(Text2(1).Text) * Math.Abs(dxogx)
                    ddmx12 = Val(Text2(14).Text) * Math.Abs(dxogx)
                    ddmx = dsp2 * Math.Abs(dxogx)
                    b_text2_change = True
                    ' The added moment is shown after the entered value, so 15 becomes
                    ' "15.0(+30.0)". Val reads only the leading number, so the next run still gets
                    ' 15 from the box and the addition does not pile up. b_text2_change is held
                    ' True while the code writes the boxes, and commas become dots.
                    Text2(2).Text = Replace(Format(Val(Text2(2).Text), "0.0##") + "(+" + Format(ddmx11, "0.0##") + ")", ",", ".")
                    Text2(15).Text = Replace(Format(Val(Text2(15).Text), "0.0##") + "(+" + Format(ddmx12, "0.0##") + ")", ",", ".")
                    b_text2_change = False
                Else
                    ddmx11 = -Val(Text2(1).Text) * Math.Abs(dxogx)
                    ddmx12 = -Val(Text2(14).Text) * Math.Abs(dxogx)
                    ddmx = -dsp2 * Math.Abs(dxogx)
                    b_text2_change = True
                    Text2(2).Text = Replace(Format(Val(Text2(2).Text), "0.0##") + "(" + Format(ddmx11, "0.0##") + ")", ",", ".")
                    Text2(15).Text = Replace(Format(Val(Text2(15).Text), "0.0##") + "(" + Format(ddmx12, "0.0##") + ")", ",", ".")
                    b_text2_change = False

                End If

                ' The addition for the active load set (field 1 when ireg = 1, field 14 when ireg
                ' = 0) updates the signed moment, its magnitude and sign and both tip moments;
                ' ddmx, built from dsp2, goes to the table-based tip moment and its moment part.
                If ireg = 1 Then
                    dmx_ = dmx_ + ddmx11
                    dmx = Math.Abs(dmx_)
                    qm1 = Math.Abs(qm1 + ddmx11)
                    RqnMcMomentX1 = RqnMcMomentX1 + ddmx11
                    isinmx = Math.Sign(dmx_)
                    qm1_1 = Math.Abs(qm1_1 + ddmx11)

                End If
                If ireg = 0 Then

                    dmx_ = dmx_ + ddmx12
                    dmx = Math.Abs(dmx_)
                    qm1 = Math.Abs(qm1 + ddmx12)
                    RqnMcMomentX1 = RqnMcMomentX1 + ddmx12
                    isinmx = Math.Sign(dmx_)
                    qm1_1 = Math.Abs(qm1_1 + ddmx12)

                End If
                qm1fd_x = Math.Abs(qm1fd_x + ddmx)
                RqnMcMomentX = RqnMcMomentX + ddmx
            Else
                ' Without an eccentricity, row 1 still writes the boxes back as bare numbers,
                ' which removes an addition shown by an earlier run.
                If i_q = 1 Then
                    b_text2_change = True
                    Text2(2).Text = Replace(Format(Val(Text2(2).Text), "0.0##"), ",", ".")
                    Text2(15).Text = Replace(Format(Val(Text2(15).Text), "0.0##"), ",", ".")
                    b_text2_change = False
                End If
            End If
            If ikolp = 1 Then dxogx = dxogx1

            ddmy = 0
            ddmy11 = 0
            ddmy12 = 0

            ' The Y eccentricity follows the same steps with Command12: positive when the label
            ' ends in "на себя)" with e < 0 or in "от себя)" with e > 0 outside combined mode, or
            ' when e > 0 in combined mode. dyogy is restored from dyogy1 afterwards when ikolp =
            ' 1.
            If ikolp = 1 Then
                dyogy1 = dyogy
                dyogy = iyog_f / 1000 'Подколонник 
            End If
            If Not dyogy = 0 And i_q = 1 And (regb <= 0 Or regb = 5) Then
                If (Microsoft.VisualBasic.Right(Command12.Text, 8) = "на себя)" And dyogy < 0 Or Microsoft.VisualBasic.Right(Command12.Text, 8) = "от себя)" And dyogy > 0) And CombinedModeItem.Checked = False Or dyogy > 0 And CombinedModeItem.Checked = True Then
                    ddmy11 = Val(Text2(1).Text) * Math.Abs(dyogy)
                    ddmy12 = Val(Text2(14).Text) * Math.Abs(dyogy)
                    ddmy = dsp2 * Math.Abs(dyogy)

                    b_text2_change = True
                    Text2(7).Text = Replace(Format(Val(Text2(7).Text), "0.0##") + "(+" + Format(ddmy11, "0.0##") + ")", ",", ".")
                    Text2(16).Text = Replace(Format(Val(Text2(16).Text), "0.0##") + "(+" + Format(ddmy12, "0.0##") + ")", ",", ".")
                    b_text2_change = False
                Else
                    ddmy11 = -Val(Text2(1).Text) * Math.Abs(dyogy)
                    ddmy12 = -Val(Text2(14).Text) * Math.Abs(dyogy)
                    ddmy = -dsp2 * Math.Abs(dyogy)

                    b_text2_change = True
                    Text2(7).Text = Replace(Format(Val(Text2(7).Text), "0.0##") + "(" + Format(ddmy11, "0.0##") + ")", ",", ".")
                    Text2(16).Text = Replace(Format(Val(Text2(16).Text), "0.0##") + "(" + Format(ddmy12, "0.0##") + ")", ",", ".")
                    b_text2_change = False
                End If

                If ireg = 1 Then
                    dmy_ = dmy_ + ddmy11
                    dmy = Math.Abs(dmy_)
                    qm2 = Math.Abs(qm2 + ddmy11)
                    RqnMcMomentY1 = RqnMcMomentY1 + ddmy11
                    isinmy = Math.Sign(dmy_)
                    qm2_1 = Math.Abs(qm2_1 + ddmy11)
                End If

                If ireg = 0 Then
                    dmy_ = dmy_ + ddmy12
                    dmy = Math.Abs(dmy_)
                    qm2 = Math.Abs(qm2 + ddmy12)
                    RqnMcMomentY1 = RqnMcMomentY1 + ddmy12
                    isinmy = Math.Sign(dmy_)
                    qm2_1 = Math.Abs(qm2_1 + ddmy12)

                End If
                qm1fd_y = Math.Abs(qm1fd_y + ddmy)
                RqnMcMomentY = RqnMcMomentY + ddmy
            Else

                If i_q = 1 Then
                    b_text2_change = True
                    Text2(7).Text = Replace(Format(Val(Text2(7).Text), "0.0##"), ",", ".")
                    Text2(16).Text = Replace(Format(Val(Text2(16).Text), "0.0##"), ",", ".")
                    b_text2_change = False
                End If

            End If
            If ikolp = 1 Then dyogy = dyogy1

            ' dxk and dyk hold the distance of the first position of the first row from the cap
            ' centre.
            If i_q = 1 Then dxk = Math.Abs(a1 - _capSideX / 2)
            If i_q = 1 Then dyk = Math.Abs(b - _capSideY / 2)

            ' Inner loop over the positions of one row. In staggered even rows the last position
            ' is dropped, so those rows hold one pile less.
            For i_q0 = 1 To iksv1

                If ArrangementMenuItems(1).Checked = True And i_q / 2 = Fix(i_q / 2) And i_q0 = iksv1 Then Exit For

                ' Once the entered number of piles is placed, the first pass ends even if
                ' positions remain; the second pass then reaches the shortage message.
                If iks1 = iks Then GoTo 456

                If Not dsys6 = 1 Then GoTo 92386

                ' With a pile field each position comes from the current Grid1 row: column 0 is
                ' the X offset from the cap centre, column 1 the Y offset, and "-" marks a removed
                ' pile. a1 and b cancel out, so dzz = _capSideX / 2 + offset. Example: X = 3.0 and
                ' an offset of −0.8 give dzz = 0.7.
                If bpole = True Then

                    Grid1.Col = 0
                    If Grid1.Text = "-" Then

                        ' dz0 = 1 marks a removed pile so that its statistics and clearances are
                        ' skipped after label 4, where dz0 is cleared again.
                        dzz = 0
                        dztt = 0
                        dz0 = 1
                    Else

                        dzz = a1 + (Val(Grid1.Text) - (a1 - _capSideX / 2))
                        Grid1.Col = 1
                        If Grid1.Text = "-" Then
                            dzz = 0
                            dztt = 0
                        Else
                            dztt = b + (Val(Grid1.Text) - (b - _capSideY / 2))

                            If Math.Abs(dztt - _capSideY / 2) >= dyk1 Then
                                dyk1 = Math.Abs(dztt - _capSideY / 2)
                            End If
                            If Math.Abs(dzz - _capSideX / 2) >= dxk1 Then
                                dxk1 = Math.Abs(dzz - _capSideX / 2)
                            End If

                            If b_contr_rasch_plita = False Then

                                ' The pile in the selected Grid1 row (bpole1 with _selectedRow) is
                                ' drawn white in this pass and red in the second; all others are
                                ' blue.
                                If bpole1 = True And _selectedRow = Grid1.Row Then
                                    FillBrush.Color = Color.White
                                Else
                                    FillBrush.Color = Color.Blue
                                End If

                                If Not dsys66 = 1 Then GoTo 83484

                                If _handlingSuspended = 0 And DrivenPileItem.Checked = True Then
                                    ' On the main canvas X scales by _drawScale and Y is flipped
                                    ' as _canvasHeight − _drawScale · y, so the square's top-left
                                    ' corner is at (x − dss/2, y + dss/2). Example: scale 100,
                                    ' height 500, pile at (0.7, 0.5) of size 0.3 starts at pixel
                                    ' (55, 435) and is 30 pixels wide.
                                    graf_.FillRectangle(FillBrush, CInt(_drawScale * (dzz - (dss / 2))), CInt(_canvasHeight - _drawScale * (dztt + (dss / 2))), CInt(_drawScale * dss), CInt(_drawScale * dss))
                                    graf_.DrawRectangle(_linePen, CInt(_drawScale * (dzz - (dss / 2))), CInt(_canvasHeight - _drawScale * (dztt + (dss / 2))), CInt(_drawScale * dss), CInt(_drawScale * dss))
                                    If iregs > 0 And _handlingSuspended = 0 And iarm_sva = 0 Then
                                        gr1.FillRectangle(FillBrush, CInt(ds1 * (dzz - (dss / 2))), CInt(i_zh1 - ds1 * (dztt + (dss / 2))), CInt(ds1 * dss), CInt(ds1 * dss))
                                        gr1.DrawRectangle(_linePen, CInt(ds1 * (dzz - (dss / 2))), CInt(i_zh1 - ds1 * (dztt + (dss / 2))), CInt(ds1 * dss), CInt(ds1 * dss))
                                    End If
                                End If

                                If _handlingSuspended = 0 And BoredPileItem.Checked = True Then
                                    ' Bored piles are circles of diameter dss about the same
                                    ' centre; the corner works out to the same pixel as for the
                                    ' square.
                                    graf_.FillEllipse(FillBrush, CInt(_drawScale * dzz - ((dss / 2) * _drawScale)), CInt(_canvasHeight - _drawScale * dztt - ((dss / 2) * _drawScale)), CInt(_drawScale * dss), CInt(_drawScale * dss))
                                    graf_.DrawEllipse(_linePen, CInt(_drawScale * dzz - ((dss / 2) * _drawScale)), CInt(_canvasHeight - _drawScale * dztt - ((dss / 2) * _drawScale)), CInt(_drawScale * dss), CInt(_drawScale * dss))
                                    If iregs > 0 And _handlingSuspended = 0 And iarm_sva = 0 Then
                                        gr1.FillEllipse(FillBrush, CInt(ds1 * dzz - ((dss / 2) * ds1)), CInt(i_zh1 - ds1 * dztt - ((dss / 2) * ds1)), CInt(ds1 * dss), CInt(ds1 * dss))
                                        gr1.DrawEllipse(_linePen, CInt(ds1 * dzz - ((dss / 2) * ds1)), CInt(i_zh1 - ds1 * dztt - ((dss / 2) * ds1)), CInt(ds1 * dss), CInt(ds1 * dss))
                                    End If
                                End If
                            End If
                            ' iksv counts only piles whose row holds both offsets; removed rows
                            ' are left out of it.
                            iksv = iksv + 1
                        End If
                    End If
5:
                    ' The grid cursor stops on the last row rather than running past it; the stop
                    ' test after label 6 depends on this.
                    If Grid1.Row < Grid1.Rows - 1 Then Grid1.Row = Grid1.Row + 1

                Else

                    If Not dsys5 = 5 Then GoTo 92386

                    ' A regular layout draws each pile straight at (a1, b) in the current colour
                    ' of FillBrush.
                    If b_contr_rasch_plita = False Then

                        If _handlingSuspended = 0 And DrivenPileItem.Checked = True Then
                            graf_.FillRectangle(FillBrush, CInt(_drawScale * (a1 - (dss / 2))), CInt(_canvasHeight - _drawScale * (b + (dss / 2))), CInt(_drawScale * dss), CInt(_drawScale * dss))
                            graf_.DrawRectangle(_linePen, CInt(_drawScale * (a1 - (dss / 2))), CInt(_canvasHeight - _drawScale * (b + (dss / 2))), CInt(_drawScale * dss), CInt(_drawScale * dss))
                            If iregs > 0 And _handlingSuspended = 0 And iarm_sva = 0 Then
                                gr1.FillRectangle(FillBrush, CInt(ds1 * (a1 - (dss / 2))), CInt(i_zh1 - ds1 * (b + (dss / 2))), CInt(ds1 * dss), CInt(ds1 * dss))
                                gr1.DrawRectangle(_linePen, CInt(ds1 * (a1 - (dss / 2))), CInt(i_zh1 - ds1 * (b + (dss / 2))), CInt(ds1 * dss), CInt(ds1 * dss))
                            End If
                        End If

                        If _handlingSuspended = 0 And BoredPileItem.Checked = True Then
                            graf_.FillEllipse(FillBrush, CInt(_drawScale * a1 - ((dss / 2) * _drawScale)), CInt(_canvasHeight - _drawScale * b - ((dss / 2) * _drawScale)), CInt(_drawScale * dss), CInt(_drawScale * dss))
                            graf_.DrawEllipse(_linePen, CInt(_drawScale * a1 - ((dss / 2) * _drawScale)), CInt(_canvasHeight - _drawScale * b - ((dss / 2) * _drawScale)), CInt(_drawScale * dss), CInt(_drawScale * dss))
                            If iregs > 0 And _handlingSuspended = 0 And iarm_sva = 0 Then
                                gr1.FillEllipse(FillBrush, CInt(ds1 * a1 - ((dss / 2) * ds1)), CInt(i_zh1 - ds1 * b - ((dss / 2) * ds1)), CInt(ds1 * dss), CInt(ds1 * dss))
                                gr1.DrawEllipse(_linePen, CInt(ds1 * a1 - ((dss / 2) * ds1)), CInt(i_zh1 - ds1 * b - ((dss / 2) * ds1)), CInt(ds1 * dss), CInt(ds1 * dss))
                            End If
                        End If
                    End If

                End If

4:

                ' setka3 gets the current position through d1_1 and d2_2, and isrosk is taken back
                ' from isrosk_1 after the call; a re-check skips setka3 but still reads isrosk_1.
                d1_1 = a1 : d2_2 = b : isrosk_1 = isrosk

                If b_contr_rasch_plita = False Then Call setka3()


                isrosk = isrosk_1

3030:

                ' ia is the selected PileGrid row, or 1 when the grid has one row or nothing is
                ' selected; it picks the srosk row written below.
                ia = PileGrid.Row
                If PileGrid.Rows = 1 Or ia < 1 Then ia = 1

                ' With bgrid each regular position is written into Grid1 as an offset from the cap
                ' centre and copied to coorx and coory (grown with ReDim Preserve) and to
                ' srosk(ia, 2·row) and srosk(ia, 2·row + 1). srosk(ia, 1) keeps the latest row
                ' number. Grid1 grows so one empty row always follows the cursor.
                If bgrid = True And b_contr_rasch_plita = False Then
                    ReDim Preserve coorx(Grid1.Row), coory(Grid1.Row)


                    Grid1.Text = Replace(Format(a1 - _capSideX / 2, "0.0##"), ",", ".")
                    coorx(Grid1.Row) = Format(a1 - _capSideX / 2, "0.0##")
                    srosk(ia, Grid1.Row * 2) = Grid1.Text
                    Grid1.Col = 1
                    Grid1.Text = Replace(Format(b - _capSideY / 2, "0.0##"), ",", ".")
                    coory(Grid1.Row) = Format(b - _capSideY / 2, "0.0##")
                    srosk(ia, Grid1.Row * 2 + 1) = Grid1.Text

                    Grid1.Col = 2
                    Grid1.Text = Grid1.Row
                    srosk(ia, 1) = Grid1.Row
                    Grid1.Col = 0
                    Grid1.Rows = 2 + Grid1.Row
                    Grid1.Row = Grid1.Row + 1
                End If

                If i_q0 = 1 And b_contr_rasch_plita = False Then

                    ' On each row's first position, nxg and nyg become half of sros columns 127
                    ' and 128 over 1000 for Command30(1) texts "2X" (X only), "2Y" (Y only) or "4"
                    ' (both), for base types 0 and 5; otherwise zero. Example: 1800 gives 0.9.
                    nxg = 0
                    nyg = 0
                    If regb <= 0 Or regb = 5 Then
                        If Command30(1).Text = "2X" Then
                            nxg = Val(sros(PileGrid.Row, 127)) / 2000
                        End If
                        If Command30(1).Text = "2Y" Then
                            nyg = Val(sros(PileGrid.Row, 128)) / 2000
                        End If
                        If Command30(1).Text = "4" Then
                            nxg = Val(sros(PileGrid.Row, 127)) / 2000
                            nyg = Val(sros(PileGrid.Row, 128)) / 2000
                        End If
                    End If

                End If

                If bpole = True Then

                    If dz0 = 1 Then
                        dz0 = 0
                        GoTo 6
                    End If

                    ' dsumx and dsumy add the squared offsets from the point (nsmx, nsmy); the
                    ' second pass divides the moments by these sums. Example: two piles at X
                    ' offsets ±1.2 with nsmx = 0 add 2 × 1.44 = 2.88.
                    z1 = Math.Abs((dzz - _capSideX / 2) - nsmx)
                    dsumx = dsumx + z1 ^ 2
                    If z1 > dsumx_max Then dsumx_max = z1
                    z1 = Math.Abs((dztt - _capSideY / 2) - nsmy)
                    dsumy = dsumy + z1 ^ 2
                    If z1 > dsumy_max Then dsumy_max = z1


                    ' Signed distances of the pile centre from bands of half-width nxg about dxogx
                    ' and nyg about dyogy: dxp ≥ 0 means X at or beyond dxogx + nxg, dyl ≥ 0 X at
                    ' or below dxogx − nxg, dxl ≥ 0 Y at or beyond dyogy + nyg, dyp ≥ 0 Y at or
                    ' below dyogy − nyg.
                    dxl = (dztt - _capSideY / 2) - dyogy - nyg
                    dyp = _capSideY / 2 + dyogy - nyg - (dztt)
                    dxp = (dzz - _capSideX / 2) - dxogx - nxg
                    dyl = _capSideX / 2 + dxogx - nxg - (dzz)


                    ' ifns1 to ifns4 note which corner region outside both bands holds at least
                    ' one pile: 1 for +X +Y, 2 for −X +Y, 3 for +X −Y, 4 for −X −Y.
                    If dxp >= 0 And dxl >= 0 Then ifns1 = 1
                    If dyl >= 0 And dxl >= 0 Then ifns2 = 1
                    If dyp >= 0 And dxp >= 0 Then ifns3 = 1
                    If dyp >= 0 And dyl >= 0 Then ifns4 = 1

                    ' For negative distances, nlx_l, nly_d, nlx_r and nly_u keep the smallest
                    ' shortfall to each band edge. Example: dxp values −0.4 and −0.1 leave nlx_l =
                    ' 0.1.
                    If dxp < 0 Then
                        If nlx_l = 0 Or Math.Abs(dxp) < nlx_l Then
                            nlx_l = Math.Abs(dxp)
                        End If
                    End If
                    If dxl < 0 Then
                        If nly_d = 0 Or Math.Abs(dxl) < nly_d Then
                            nly_d = Math.Abs(dxl)
                        End If
                    End If
                    If dyl < 0 Then
                        If nlx_r = 0 Or Math.Abs(dyl) < nlx_r Then
                            nlx_r = Math.Abs(dyl)
                        End If
                    End If
                    If dyp < 0 Then
                        If nly_u = 0 Or Math.Abs(dyp) < nly_u Then
                            nly_u = Math.Abs(dyp)
                        End If
                    End If

                    ' The farthest pile from the centre in each quadrant is kept: 11 for −X −Y, 12
                    ' for +X −Y, 13 for −X +Y, 14 for +X +Y. Piles on an axis belong to none, and
                    ' the strict < keeps the first of two equally far piles. These become corner
                    ' piles A to D.
                    If dzz - _capSideX / 2 < 0 And dztt - _capSideY / 2 < 0 Then
                        If Math.Sqrt(ddmrx11 ^ 2 + ddmry11 ^ 2) < Math.Sqrt((dzz - _capSideX / 2) ^ 2 + (dztt - _capSideY / 2) ^ 2) Then
                            ddmrx11 = dzz - _capSideX / 2
                            ddmry11 = dztt - _capSideY / 2
                        End If
                    End If

                    If dzz - _capSideX / 2 > 0 And dztt - _capSideY / 2 < 0 Then
                        If Math.Sqrt(ddmrx12 ^ 2 + ddmry12 ^ 2) < Math.Sqrt((dzz - _capSideX / 2) ^ 2 + (dztt - _capSideY / 2) ^ 2) Then
                            ddmrx12 = dzz - _capSideX / 2
                            ddmry12 = dztt - _capSideY / 2
                        End If
                    End If

                    If dzz - _capSideX / 2 < 0 And dztt - _capSideY / 2 > 0 Then
                        If Math.Sqrt(ddmrx13 ^ 2 + ddmry13 ^ 2) < Math.Sqrt((dzz - _capSideX / 2) ^ 2 + (dztt - _capSideY / 2) ^ 2) Then
                            ddmrx13 = dzz - _capSideX / 2
                            ddmry13 = dztt - _capSideY / 2
                        End If
                    End If
                    If dzz - _capSideX / 2 > 0 And dztt - _capSideY / 2 > 0 Then
                        If Math.Sqrt(ddmrx14 ^ 2 + ddmry14 ^ 2) < Math.Sqrt((dzz - _capSideX / 2) ^ 2 + (dztt - _capSideY / 2) ^ 2) Then
                            ddmrx14 = dzz - _capSideX / 2
                            ddmry14 = dztt - _capSideY / 2
                        End If
                    End If
                    ' coorx1 and coory1 keep each counted pile's offset from the cap centre at
                    ' index iksvcoor, for the spacing search and the face loops.
                    iksvcoor = iksvcoor + 1
                    coorx1(iksvcoor) = dzz - _capSideX / 2
                    coory1(iksvcoor) = dztt - _capSideY / 2


                Else
                    ' A regular layout measures its squared offsets from the cap centre itself,
                    ' without nsmx and nsmy.
                    z1 = Math.Abs(a1 - _capSideX / 2)
                    dsumx = dsumx + z1 ^ 2
                    If z1 > dsumx_max Then dsumx_max = z1
                    z1 = Math.Abs(b - _capSideY / 2)
                    dsumy = dsumy + z1 ^ 2
                    If z1 > dsumy_max Then dsumy_max = z1


                    dxl = (b) - _capSideY / 2 - dyogy - nyg
                    dyp = _capSideY / 2 + dyogy - nyg - (b)
                    dxp = a1 - _capSideX / 2 - dxogx - nxg
                    dyl = _capSideX / 2 + dxogx - nxg - (a1)


                    If dxp >= 0 And dxl >= 0 Then ifns1 = 1
                    If dyl >= 0 And dxl >= 0 Then ifns2 = 1
                    If dyp >= 0 And dxp >= 0 Then ifns3 = 1
                    If dyp >= 0 And dyl >= 0 Then ifns4 = 1


                    If dxp < 0 Then
                        If nlx_l = 0 Or Math.Abs(dxp) < nlx_l Then
                            nlx_l = Math.Abs(dxp)
                        End If
                    End If
                    If dxl < 0 Then
                        If nly_d = 0 Or Math.Abs(dxl) < nly_d Then
                            nly_d = Math.Abs(dxl)
                        End If
                    End If
                    If dyl < 0 Then
                        If nlx_r = 0 Or Math.Abs(dyl) < nlx_r Then
                            nlx_r = Math.Abs(dyl)
                        End If
                    End If
                    If dyp < 0 Then
                        If nly_u = 0 Or Math.Abs(dyp) < nly_u Then
                            nly_u = Math.Abs(dyp)
                        End If
                    End If


                    If a1 - _capSideX / 2 < 0 And b - _capSideY / 2 < 0 Then
                        If Math.Sqrt(ddmrx11 ^ 2 + ddmry11 ^ 2) < Math.Sqrt((a1 - _capSideX / 2) ^ 2 + (b - _capSideY / 2) ^ 2) Then
                            ddmrx11 = a1 - _capSideX / 2
                            ddmry11 = b - _capSideY / 2
                        End If
                    End If

                    If a1 - _capSideX / 2 > 0 And b - _capSideY / 2 < 0 Then
                        If Math.Sqrt(ddmrx12 ^ 2 + ddmry12 ^ 2) < Math.Sqrt((a1 - _capSideX / 2) ^ 2 + (b - _capSideY / 2) ^ 2) Then
                            ddmrx12 = a1 - _capSideX / 2
                            ddmry12 = b - _capSideY / 2
                        End If
                    End If

                    If a1 - _capSideX / 2 < 0 And b - _capSideY / 2 > 0 Then
                        If Math.Sqrt(ddmrx13 ^ 2 + ddmry13 ^ 2) < Math.Sqrt((a1 - _capSideX / 2) ^ 2 + (b - _capSideY / 2) ^ 2) Then
                            ddmrx13 = a1 - _capSideX / 2
                            ddmry13 = b - _capSideY / 2
                        End If
                    End If
                    If a1 - _capSideX / 2 > 0 And b - _capSideY / 2 > 0 Then
                        If Math.Sqrt(ddmrx14 ^ 2 + ddmry14 ^ 2) < Math.Sqrt((a1 - _capSideX / 2) ^ 2 + (b - _capSideY / 2) ^ 2) Then
                            ddmrx14 = a1 - _capSideX / 2
                            ddmry14 = b - _capSideY / 2
                        End If
                    End If

                    iksvcoor = iksvcoor + 1
                    coorx1(iksvcoor) = (a1) - _capSideX / 2
                    coory1(iksvcoor) = (b) - _capSideY / 2

                End If
                ' dxkc and dykc are the pile centre from the corner. The drast_ values keep the
                ' smallest clear distance from any pile edge to the left, right, lower and upper
                ' cap edges. Example: X = 3.0, a pile at 0.7 of size 0.3 gives 0.55 on the left
                ' and 2.15 on the right.
                If bpole = True Then

                    dxkc = dzz
                    dykc = dztt
                Else
                    dxkc = (a1)
                    dykc = (b)
                End If
                If Not b_rast Then
                    drast_sleva = dxkc - (dss / 2)
                    drast_sprava = _capSideX - dxkc - (dss / 2)
                    drast_snizu = dykc - (dss / 2)
                    drast_sverhu = _capSideY - dykc - (dss / 2)
                    b_rast = True
                Else
                    dxx = dxkc - (dss / 2)
                    dxx1 = _capSideX - dxkc - (dss / 2)
                    dyy1 = dykc - (dss / 2)
                    dyy = _capSideY - dykc - (dss / 2)

                    If dxx < drast_sleva Then drast_sleva = dxx
                    If dxx1 < drast_sprava Then drast_sprava = dxx1
                    If dyy1 < drast_snizu Then drast_snizu = dyy1
                    If dyy < drast_sverhu Then drast_sverhu = dyy


                End If
6:
                ' Next position along the row; for a pile field a1 only serves as a base that
                ' cancels out of dzz.
                a1 = a1 + drms

                iks1 = iks1 + 1


                ' With a pile field the pass ends when the cursor has stopped on the last grid row
                ' and the count reaches it. Example: Rows = 5 gives pile rows 1 to 4; after the
                ' fourth pile the cursor stays at 4 and iks1 = 4 ends the pass.
                If Grid1.Row = iks1 And bpole = True Then GoTo 456

            Next i_q0
2:
        Next i_q

456:

        ' Smallest and largest centre distances over every pair of counted piles. The start value
        ' _capSideX + _capSideY is at least any distance inside the cap, and stays when fewer than
        ' two piles are counted. Example: piles at (0, 0), (1.2, 0) and (0, 0.9) give 0.9 and 1.5.
        If b_contr_rasch_plita = False Then

            _pileAxisSpacing = _capSideX + _capSideY
            ddmr_max = 0

            For i_q = 1 To iksvcoor

                For iqwq = i_q + 1 To iksvcoor
                    rx1 = Math.Abs(coorx1(i_q) - coorx1(iqwq))
                    ry1 = Math.Abs(coory1(i_q) - coory1(iqwq))
                    r = Math.Sqrt(rx1 ^ 2 + ry1 ^ 2)
                    If ddmr_max < r Then
                        ddmr_max = r

                    End If
                    ' The two piles of the closest pair are kept in _spacingStartX/Y and
                    ' _spacingEndX/Y; on equal distances the first pair found stays.
                    If r < _pileAxisSpacing Then
                        _pileAxisSpacing = r
                        _spacingStartX = coorx1(i_q)
                        _spacingEndX = coorx1(iqwq)
                        _spacingStartY = coory1(i_q)
                        _spacingEndY = coory1(iqwq)
                    End If

                Next iqwq
            Next i_q

        End If

        ' The first pass's totals are frozen here. The second pass rebuilds dsumx, dsumy and
        ' iksvcoor but computes loads with dsumx1, dsumy1, iks_all and iksv_all, so each pile's
        ' load uses sums over the whole field.
        iks_all = iks1
        dsumx1 = dsumx
        dsumy1 = dsumy
        iksv_all = iksv
        iksvcoor = 0
        If Not dsys4 = 4 Or Not dsys7 = 4 And Math.Abs(Minute(ttime) - Minute(TimeOfDay)) > 2 Then GoTo 92386

        ' The second pass resets its counters and, for a pile field, the grid cursor, iksv and the
        ' largest offsets, then walks the same positions in the same order so every index matches
        ' the first pass.
        iks1 = 0
        If bpole = True Then
            iksv = 0

            dxk1 = 0
            dyk1 = 0
            Grid1.Row = 1

        End If

        dsumx = 0
        dsumy = 0
        dsumx_max = 0
        dsumy_max = 0
        ' Row start values are recomputed exactly as in the first pass, including the staggered
        ' shift and the row spacing.
        For i_q = 1 To iksr


            If iksr = Val(Text2(0).Text) Then
                a1 = Val(Text2(6).Text) / 2
            Else
                a1 = Val(Text2(12).Text)
            End If


            If i_q = 1 Then
                If iksr = 1 Then
                    b = Val(Text2(5).Text) / 2
                Else
                    b = Val(Text2(11).Text)
                End If
            End If

            If ArrangementMenuItems(1).Checked = True And i_q / 2 = Fix(i_q / 2) Then a1 = a1 + drms / 2
            If i_q > 1 Then b = b + drmr

            If i_q = 1 Then dxk = Math.Abs(a1 - _capSideX / 2)
            If i_q = 1 Then dyk = Math.Abs(b - _capSideY / 2)

            If Not dsys44 = 4 Or Not dsys77 = 4 And Math.Abs(Minute(TimeOfDay) - Minute(ttime)) > 5 Then GoTo 83484

            For i_q0 = 1 To iksv1

                If ArrangementMenuItems(1).Checked = True And i_q / 2 = Fix(i_q / 2) And i_q0 = iksv1 Then Exit For

                If iks1 = iks Then GoTo 1

                ' Sign factors for the load formula: iznx and izny flip the shift in each lever,
                ' iznx1 and izny1 the shift in each moment. Outside combined mode both pairs
                ' follow the Command11 and Command12 labels; in combined mode iznx and izny follow
                ' the signs of dmx_ and dmy_ while iznx1 and izny1 stay 1.
                If bpole = True Then

                    iznx = 1
                    izny = 1
                    iznx1 = 1
                    izny1 = 1
                    If CombinedModeItem.Checked = False Then
                        If Not Microsoft.VisualBasic.Right(Command11.Text, 4) = "аво)" Then
                            iznx = -1
                            iznx1 = -1
                        End If
                        If Microsoft.VisualBasic.Right(Command12.Text, 8) = "на себя)" Then
                            izny = -1
                            izny1 = -1
                        End If
                    Else
                        If dmx_ < 0 Then
                            iznx = -1
                        End If
                        If dmy_ < 0 Then
                            izny = -1
                        End If
                    End If


                    ' The grid row is read as in the first pass; a "-" in either column yields no
                    ' load and adds nothing to iksv.
                    Grid1.Col = 0
                    If Grid1.Text = "-" Then

                        dzz = 0
                        dztt = 0
                        dz0 = 1
                    Else

                        dzz = a1 + (Val(Grid1.Text) - (a1 - _capSideX / 2))
                        Grid1.Col = 1
                        If Grid1.Text = "-" Then
                            dzz = 0
                            dztt = 0
                        Else
                            dztt = b + (Val(Grid1.Text) - (b - _capSideY / 2))

                            If Math.Abs(dztt - _capSideY / 2) >= dyk1 Then
                                dyk1 = Math.Abs(dztt - _capSideY / 2)
                            End If
                            If Math.Abs(dzz - _capSideX / 2) >= dxk1 Then
                                dxk1 = Math.Abs(dzz - _capSideX / 2)
                            End If

                            If b_contr_rasch_plita = False Then

                                If bpole1 = True And _selectedRow = Grid1.Row Then
                                    FillBrush.Color = Color.Red
                                Else
                                    FillBrush.Color = Color.Blue
                                End If
                            End If

                            If DrivenPileItem.Checked = True Then


                                If _handlingSuspended = 0 And b_contr_rasch_plita = False Then


                                    graf_.FillRectangle(FillBrush, CInt(_drawScale * (dzz - (dss / 2))), CInt(_canvasHeight - _drawScale * (dztt + (dss / 2))), CInt(_drawScale * dss), CInt(_drawScale * dss))
                                    graf_.DrawRectangle(_linePen, CInt(_drawScale * (dzz - (dss / 2))), CInt(_canvasHeight - _drawScale * (dztt + (dss / 2))), CInt(_drawScale * dss), CInt(_drawScale * dss))

                                End If
                                iksv = iksv + 1

                                If _handlingSuspended = 0 And DrivenPileItem.Checked = True Then
                                    Picture1.ForeColor = Color.Red
                                    _linePen.Color = Color.Red

                                End If
                                ' x and y are the pile's signed levers: y along X and x along Y,
                                ' positive on the side chosen by the labels or, in combined mode,
                                ' by dmx_ > 0 (positive at +X) and dmy_ < 0 (positive at −Y).
                                If CombinedModeItem.Checked = False Then
                                    If Microsoft.VisualBasic.Right(Command11.Text, 4) = "аво)" Then
                                        y = dzz - _capSideX / 2
                                    Else
                                        y = _capSideX / 2 - dzz
                                    End If
                                    If Microsoft.VisualBasic.Right(Command12.Text, 8) = "на себя)" Then
                                        x = _capSideY / 2 - dztt
                                    Else
                                        x = dztt - _capSideY / 2
                                    End If
                                Else
                                    If dmx_ > 0 Then
                                        y = dzz - _capSideX / 2
                                    Else
                                        y = _capSideX / 2 - dzz
                                    End If
                                    If dmy_ < 0 Then
                                        x = _capSideY / 2 - dztt
                                    Else
                                        x = dztt - _capSideY / 2
                                    End If
                                End If
                                rx1 = dzz - _capSideX / 2
                                ry1 = dztt - _capSideY / 2

                                ' Pile load: dn over the pile count, plus each moment corrected by
                                ' dn times the shift, times the lever over the sum of squares.
                                ' Sums under 1e-7 drop their term, and one pile takes all of dn.
                                ' Example: dn = 400, piles at (±1, ±1), dmx_ = 100, no shift: 100
                                ' + 100 × 1 / 4 = 125 at +X and 75 at −X.
                                If dsumx1 < 0.0000001 And dsumy1 < 0.0000001 Then
                                    cosn2 = dn / iksv_all
                                Else
                                    If dsumx1 < 0.0000001 And Not dsumy1 = 0 Then
                                        cosn2 = dn / iksv_all + Math.Abs(dmy_ + (dn * (-nsmy) * izny1)) * (x - (nsmy * izny)) / dsumy1
                                    Else
                                        If Not dsumx1 = 0 And dsumy1 < 0.0000001 Then
                                            cosn2 = dn / iksv_all + Math.Abs(dmx_ + (dn * (-nsmx) * iznx1)) * (y - (nsmx * iznx)) / dsumx1
                                        Else
                                            If Not dsumx1 = 0 And Not dsumy1 = 0 Then
                                                cosn2 = dn / iksv_all + Math.Abs(dmy_ + (dn * (-nsmy) * izny1)) * (x - (nsmy * izny)) / dsumy1 + Math.Abs(dmx_ + (dn * (-nsmx) * iznx1)) * (y - (nsmx * iznx)) / dsumx1
                                            End If
                                            If iksv_all = 1 Then
                                                cosn2 = dn
                                            End If
                                        End If
                                    End If
                                End If

55661:
                                ' When this pile is a corner pile from the first pass, its load
                                ' goes into dysnp1 (A), dsnp2 (B), dslp2 (C) or dspp2 (D) for the
                                ' punching checks.
                                If ddmrx11 = rx1 And ddmry11 = ry1 Then
                                    dysnp1 = cosn2
                                End If
                                If ddmrx12 = rx1 And ddmry12 = ry1 Then
                                    dsnp2 = cosn2
                                End If
                                If ddmrx13 = rx1 And ddmry13 = ry1 Then
                                    dslp2 = cosn2
                                End If
                                If ddmrx14 = rx1 And ddmry14 = ry1 Then
                                    dspp2 = cosn2
                                End If
                                If iregs > 0 And _handlingSuspended = 0 And iarm_sva = 0 And b_contr_rasch_plita = False Then
                                    ' The load is written beside the pile to one decimal, red on
                                    ' the canvas and black on the kust copy.
                                    graf_.DrawString(Format(cosn2, "0.0"), drawFont1, System.Drawing.Brushes.Red, _drawScale * (dzz + (dss / 2)) + 5, (_canvasHeight - _drawScale * (dztt + (dss / 2))))
                                    gr1.DrawString(Format(cosn2, "0.0"), drawFont1, System.Drawing.Brushes.Black, ds1 * (dzz + (dss / 2)) + 5, (i_zh1 - ds1 * (dztt + (dss / 2))))
                                End If
                                ' coorp is filled at iksvcoor + 1 before the count moves on after
                                ' label 44, so coorp(k) lines up with coorx1(k) and coory1(k) from
                                ' the first pass.
                                coorp(iksvcoor + 1) = cosn2
                                ' Picture1.ForeColor and _linePen were set red for this pile and
                                ' go back to lime once its load is written.
                                If _handlingSuspended = 0 And DrivenPileItem.Checked = True Then
                                    Picture1.ForeColor = Color.Lime
                                    _linePen.Color = Color.Lime
                                End If
                            End If

                            ' Bored piles repeat these steps with circles; their load formula uses
                            ' the magnitudes dmy and dmx plus dn times the shift, rather than the
                            ' magnitude of the signed sum.
                            If BoredPileItem.Checked = True Then

                                If _handlingSuspended = 0 And b_contr_rasch_plita = False Then
                                    graf_.FillEllipse(FillBrush, CInt(_drawScale * dzz - ((dss / 2) * _drawScale)), CInt(_canvasHeight - _drawScale * dztt - ((dss / 2) * _drawScale)), CInt(_drawScale * dss), CInt(_drawScale * dss))
                                    graf_.DrawEllipse(_linePen, CInt(_drawScale * dzz - ((dss / 2) * _drawScale)), CInt(_canvasHeight - _drawScale * dztt - ((dss / 2) * _drawScale)), CInt(_drawScale * dss), CInt(_drawScale * dss))
                                End If
                                iksv = iksv + 1

                                If _handlingSuspended = 0 And b_contr_rasch_plita = False Then
                                    Picture1.ForeColor = Color.Red
                                    _linePen.Color = Color.Red
                                End If

                                If CombinedModeItem.Checked = False Then

                                    If Microsoft.VisualBasic.Right(Command11.Text, 4) = "аво)" Then
                                        y = dzz - _capSideX / 2
                                    Else
                                        y = _capSideX / 2 - dzz
                                    End If

                                    If Microsoft.VisualBasic.Right(Command12.Text, 8) = "на себя)" Then
                                        x = _capSideY / 2 - dztt
                                    Else
                                        x = dztt - _capSideY / 2
                                    End If

                                Else


                                    If dmx_ > 0 Then
                                        y = dzz - _capSideX / 2
                                    Else
                                        y = _capSideX / 2 - dzz
                                    End If
                                    If dmy_ < 0 Then
                                        x = _capSideY / 2 - dztt
                                    Else
                                        x = dztt - _capSideY / 2
                                    End If
                                End If
                                rx1 = dzz - _capSideX / 2
                                ry1 = dztt - _capSideY / 2

                                If dsumx1 < 0.0000001 And dsumy1 < 0.0000001 Then
                                    cosn2 = dn / iksv_all
                                Else
                                    If dsumx1 < 0.0000001 And Not dsumy1 = 0 Then
                                        cosn2 = dn / iksv_all + ((dmy + (dn * nsmy * (-izny))) * (x - (nsmy * izny)) / dsumy1)
                                    Else
                                        If Not dsumx1 = 0 And dsumy1 < 0.0000001 Then
                                            cosn2 = dn / iksv_all + ((dmx + (dn * nsmx * (-iznx))) * (y - (nsmx * iznx)) / dsumx1)
                                        Else
                                            If Not dsumx1 = 0 And Not dsumy1 = 0 Then
                                                cosn2 = dn / iksv_all + ((dmy + (dn * nsmy * ((-izny)))) * (x - (nsmy * izny)) / dsumy1) + (((dmx + (dn * nsmx * ((-iznx))))) * (y - (nsmx * iznx)) / dsumx1)
                                            End If
                                            If iksv_all = 1 Then
                                                cosn2 = dn
                                            End If
                                        End If
                                    End If
                                End If

55662:
                                If ddmrx11 = rx1 And ddmry11 = ry1 Then
                                    dysnp1 = cosn2
                                End If
                                If ddmrx12 = rx1 And ddmry12 = ry1 Then
                                    dsnp2 = cosn2
                                End If
                                If ddmrx13 = rx1 And ddmry13 = ry1 Then
                                    dslp2 = cosn2
                                End If
                                If ddmrx14 = rx1 And ddmry14 = ry1 Then
                                    dspp2 = cosn2
                                End If

                                If iregs > 0 And _handlingSuspended = 0 And iarm_sva = 0 And b_contr_rasch_plita = False Then
                                    graf_.DrawString(Format(cosn2, "0.0"), drawFont1, System.Drawing.Brushes.Red, _drawScale * (dzz + (dss / 2)) + 5, (_canvasHeight - _drawScale * (dztt + (dss / 2))))
                                    gr1.DrawString(Format(cosn2, "0.0"), drawFont1, System.Drawing.Brushes.Black, ds1 * (dzz + (dss / 2)) + 5, (i_zh1 - ds1 * (dztt + (dss / 2))))
                                End If
                                coorp(iksvcoor + 1) = cosn2

                                If _handlingSuspended = 0 And b_contr_rasch_plita = False Then

                                    Picture1.ForeColor = Color.Lime
                                    _linePen.Color = Color.Lime
                                End If
                            End If
                        End If

                    End If
55:
                    ' dmx_smk_ and dmy_smk_ are the signed moments about the shifted point. Their
                    ' magnitudes go to dmx_smk and dmy_smk for a single pile, and otherwise only
                    ' for the axis whose sum of squares is zero.
                    dmx_smk = 0
                    dmy_smk = 0

                    dmx_smk_ = 0
                    dmy_smk_ = 0

                    dmx_smk_ = dmx_ + dn * (-nsmx) * iznx1

                    dmy_smk_ = dmy_ + dn * (-nsmy) * izny1
                    If iksv_all = 1 Then
                        dmx_smk = Math.Abs(dmx_ + (dn * (-nsmx) * iznx1))
                        dmy_smk = Math.Abs(dmy_ + (dn * (-nsmy) * izny1))


                    Else
                        If dsumx1 < 0.0000001 And Not dsumy1 = 0 Then
                            dmx_smk = Math.Abs(dmx_ + (dn * (-nsmx) * iznx1))
                        End If
                        If Not dsumx1 = 0 And dsumy1 < 0.0000001 Then
                            dmy_smk = Math.Abs(dmy_ + (dn * (-nsmy) * izny1))
                        End If
                    End If


                    If Grid1.Row < Grid1.Rows - 1 Then Grid1.Row = Grid1.Row + 1
                Else

                    ' A regular layout uses the plain formula with no shift: dn over iks_all plus
                    ' dmy · x / Σy² and dmx · y / Σx². Example: dn = 600 over 6 piles, dmx = 90, y
                    ' = 1.0, Σx² = 6 gives 100 + 15 = 115.
                    If DrivenPileItem.Checked = True Then


                        If _handlingSuspended = 0 And b_contr_rasch_plita = False Then

                            graf_.FillRectangle(FillBrush, CInt(_drawScale * (a1 - (dss / 2))), CInt(_canvasHeight - _drawScale * (b + (dss / 2))), CInt(_drawScale * dss), CInt(_drawScale * dss))
                            graf_.DrawRectangle(_linePen, CInt(_drawScale * (a1 - (dss / 2))), CInt(_canvasHeight - _drawScale * (b + (dss / 2))), CInt(_drawScale * dss), CInt(_drawScale * dss))
                        End If

                        If _handlingSuspended = 0 And b_contr_rasch_plita = False Then
                            Picture1.ForeColor = Color.Red
                            _linePen.Color = Color.Red
                        End If
                        If CombinedModeItem.Checked = False Then
                            If Microsoft.VisualBasic.Right(Command11.Text, 4) = "аво)" Then
                                y = a1 - _capSideX / 2
                            Else
                                y = _capSideX / 2 - a1
                            End If
                            If Microsoft.VisualBasic.Right(Command12.Text, 8) = "на себя)" Then
                                x = _capSideY / 2 - b
                            Else
                                x = b - _capSideY / 2
                            End If
                        Else
                            If dmx_ > 0 Then
                                y = a1 - _capSideX / 2
                            Else
                                y = _capSideX / 2 - a1
                            End If
                            If dmy_ < 0 Then
                                x = _capSideY / 2 - b
                            Else
                                x = b - _capSideY / 2
                            End If
                        End If


                        rx1 = a1 - _capSideX / 2
                        ry1 = b - _capSideY / 2


                        If dsumx1 < 0.0000001 And dsumy1 < 0.0000001 Then
                            cosn2 = dn / iks_all
                        Else
                            If dsumx1 < 0.0000001 And Not dsumy1 = 0 Then
                                cosn2 = dn / iks_all + ((dmy * x) / dsumy1)
                            Else
                                If Not dsumx1 = 0 And dsumy1 < 0.0000001 Then
                                    cosn2 = dn / iks_all + ((dmx * y) / dsumx1)
                                Else
                                    If Not dsumx1 = 0 And Not dsumy1 = 0 Then
                                        cosn2 = dn / iks_all + ((dmy * x) / dsumy1) + ((dmx * y) / dsumx1)
                                    End If
                                    If iks_all = 1 Then
                                        cosn2 = dn
                                    End If
                                End If
                            End If
                        End If

55663:
                        If ddmrx11 = rx1 And ddmry11 = ry1 Then
                            dysnp1 = cosn2
                        End If
                        If ddmrx12 = rx1 And ddmry12 = ry1 Then
                            dsnp2 = cosn2
                        End If
                        If ddmrx13 = rx1 And ddmry13 = ry1 Then
                            dslp2 = cosn2
                        End If
                        If ddmrx14 = rx1 And ddmry14 = ry1 Then
                            dspp2 = cosn2
                        End If
                        If iregs > 0 And _handlingSuspended = 0 And iarm_sva = 0 And b_contr_rasch_plita = False Then
                            graf_.DrawString(Format(cosn2, "0.0"), drawFont1, System.Drawing.Brushes.Red, _drawScale * (a1 + (dss / 2)) + 5, (_canvasHeight - _drawScale * (b + (dss / 2))))
                            gr1.DrawString(Format(cosn2, "0.0"), drawFont1, System.Drawing.Brushes.Black, ds1 * (a1 + (dss / 2)) + 5, (i_zh1 - ds1 * (b + (dss / 2))))
                        End If
                        ' Stored at the same index as the pile's position, as in the pile-field
                        ' branch.
                        coorp(iksvcoor + 1) = cosn2

                        If _handlingSuspended = 0 And b_contr_rasch_plita = False Then

                            Picture1.ForeColor = Color.Lime
                            _linePen.Color = Color.Lime

                        End If
                    End If

                    If BoredPileItem.Checked = True Then

                        If _handlingSuspended = 0 And b_contr_rasch_plita = False Then

                            graf_.FillEllipse(FillBrush, CInt(_drawScale * a1 - ((dss / 2) * _drawScale)), CInt(_canvasHeight - _drawScale * b - ((dss / 2) * _drawScale)), CInt(_drawScale * dss), CInt(_drawScale * dss))
                            graf_.DrawEllipse(_linePen, CInt(_drawScale * a1 - ((dss / 2) * _drawScale)), CInt(_canvasHeight - _drawScale * b - ((dss / 2) * _drawScale)), CInt(_drawScale * dss), CInt(_drawScale * dss))
                        End If

                        If _handlingSuspended = 0 And b_contr_rasch_plita = False Then

                            Picture1.ForeColor = Color.Red
                            _linePen.Color = Color.Red
                        End If
                        If CombinedModeItem.Checked = False Then

                            If Microsoft.VisualBasic.Right(Command11.Text, 4) = "аво)" Then
                                y = a1 - _capSideX / 2
                            Else
                                y = _capSideX / 2 - a1
                            End If

                            If Microsoft.VisualBasic.Right(Command12.Text, 8) = "на себя)" Then
                                x = _capSideY / 2 - b
                            Else
                                x = b - _capSideY / 2
                            End If
                        Else
                            If dmx_ > 0 Then
                                y = a1 - _capSideX / 2
                            Else
                                y = _capSideX / 2 - a1
                            End If
                            If dmy_ < 0 Then
                                x = _capSideY / 2 - b
                            Else
                                x = b - _capSideY / 2
                            End If
                        End If

                        rx1 = a1 - _capSideX / 2
                        ry1 = b - _capSideY / 2


                        If dsumx1 < 0.0000001 And dsumy1 < 0.0000001 Then
                            cosn2 = dn / iks_all
                        Else
                            If dsumx1 < 0.0000001 And Not dsumy1 = 0 Then
                                cosn2 = dn / iks_all + ((dmy * x) / dsumy1)
                            Else
                                If Not dsumx1 = 0 And dsumy1 < 0.0000001 Then
                                    cosn2 = dn / iks_all + ((dmx * y) / dsumx1)
                                Else
                                    If Not dsumx1 = 0 And Not dsumy1 = 0 Then
                                        cosn2 = dn / iks_all + ((dmy * x) / dsumy1) + ((dmx * y) / dsumx1)
                                    End If
                                    If iks_all = 1 Then
                                        cosn2 = dn
                                    End If
                                End If
                            End If
                        End If

55664:
                        If ddmrx11 = rx1 And ddmry11 = ry1 Then
                            dysnp1 = cosn2
                        End If
                        If ddmrx12 = rx1 And ddmry12 = ry1 Then
                            dsnp2 = cosn2
                        End If
                        If ddmrx13 = rx1 And ddmry13 = ry1 Then
                            dslp2 = cosn2
                        End If
                        If ddmrx14 = rx1 And ddmry14 = ry1 Then
                            dspp2 = cosn2
                        End If
                        If iregs > 0 And _handlingSuspended = 0 And iarm_sva = 0 And b_contr_rasch_plita = False Then
                            graf_.DrawString(Format(cosn2, "0.0"), drawFont1, System.Drawing.Brushes.Red, _drawScale * (a1 + (dss / 2)) + 5, (_canvasHeight - _drawScale * (b + (dss / 2))))
                            gr1.DrawString(Format(cosn2, "0.0"), drawFont1, System.Drawing.Brushes.Black, ds1 * (a1 + (dss / 2)) + 5, (i_zh1 - ds1 * (b + (dss / 2))))
                        End If
                        coorp(iksvcoor + 1) = cosn2

                        If _handlingSuspended = 0 And b_contr_rasch_plita = False Then

                            Picture1.ForeColor = Color.Lime
                            _linePen.Color = Color.Lime
                        End If
                    End If

                End If

44:

                ' The second pass rebuilds dsumx, dsumy and their maxima from the same positions
                ' and moves iksvcoor on; a removed pile only clears dz0.
                If bpole = True Then

                    If dz0 = 1 Then
                        dz0 = 0

                    Else

                        z1 = Math.Abs((dzz - _capSideX / 2) - nsmx)
                        dsumx = dsumx + z1 ^ 2
                        If z1 > dsumx_max Then dsumx_max = z1
                        z1 = Math.Abs((dztt - _capSideY / 2) - nsmy)
                        dsumy = dsumy + z1 ^ 2
                        If z1 > dsumy_max Then dsumy_max = z1
                        iksvcoor = iksvcoor + 1


                    End If

66:
                Else

                    z1 = Math.Abs(a1 - _capSideX / 2)
                    dsumx = dsumx + z1 ^ 2
                    If z1 > dsumx_max Then dsumx_max = z1


                    z1 = Math.Abs(b - _capSideY / 2)
                    dsumy = dsumy + z1 ^ 2
                    If z1 > dsumy_max Then dsumy_max = z1

                    iksvcoor = iksvcoor + 1
                End If


                ' Same stop rule as in the first pass, now leading to label 457.
                a1 = a1 + drms
                iks1 = iks1 + 1
                If Grid1.Row = iks1 And bpole = True Then GoTo 457

            Next i_q0
22:
        Next i_q

457:

        ' bper leaves once the loads are known, before the messages, the report and the material
        ' checks.
        If bper = True Then ReleasePlanImage(gr1, p1) : Exit Sub

        ' HelpText starts empty, or with a blank line when Check1 is checked.
        If _handlingSuspended = 1 Then
            If Check1.CheckState = CheckState.Unchecked Then
                HelpText.Text = ""
            Else
                HelpText.Text = Chr(13) + Chr(10)
            End If
        End If
        If b_contr_rasch_plita = False And _handlingSuspended = 0 Then
            If Check1.CheckState = CheckState.Unchecked Then
                HelpText.Text = ""
            Else
                HelpText.Text = Chr(13) + Chr(10)
            End If
        End If
        ' Fewer positions than piles: iks − iks1 piles found no place. Example: 10 piles on a 3 ×
        ' 3 layout leave 1.
        If iks1 < iks Then
            HelpText.Text = "Лишние сваи в количестве - " + Str(iks - iks1) + " !" + Chr(13) + Chr(10)
            If _handlingSuspended = 0 Then Beep()
        End If


        ' Skips the shortage message, which is reached only through the GoTo 1 jump in the second
        ' pass.
        GoTo 3
1:
        ' This replaces the HelpText contents rather than appending to them.
        HelpText.Text = "Не хватило свай !" + Chr(13) + Chr(10)
        If _handlingSuspended = 0 Then Beep()
3:
        ' While suspended the method stops here with the counts, sums and spacings set.
        If _handlingSuspended = 1 Then ReleasePlanImage(gr1, p1) : Exit Sub

        If (_capSideX > 1.5 Or _capSideY > 1.5) And (dsyss <> Val(SysText99) And dsyss + 1 <> Val(SysText99) And dsyss - 1 <> Val(SysText99)) Then GoTo 92386

        If b_contr_rasch_plita = False Then HelpText.BackColor = Color.White

        ' The heading is written only when bindxx or b_cmd1_press is set. Combo10.SelectedIndex is
        ' the load set number; for base type 5, sets above 1 are reported together with set 1.
        If bindxx = True Or b_cmd1_press = True Then
            If ireg = 1 And (iregs = 1 Or iregs = 3) And Combo10.SelectedIndex = 0 Then HelpText.Text = HelpText.Text + "Расчет на Nmax (нагрузка " + Str(Combo10.SelectedIndex) + ")" + Chr(13) + Chr(10)
            If ireg = 0 And (iregs = 2 Or iregs = 4) And Combo10.SelectedIndex = 0 Then HelpText.Text = HelpText.Text + "Расчет на Nmin (нагрузка " + Str(Combo10.SelectedIndex) + ")" + Chr(13) + Chr(10)

            If Not regb = 5 Then
                If iregs = 0 Or (iregs > 0 And Combo10.SelectedIndex > 0) Then HelpText.Text = HelpText.Text + "Расчет на нагрузку " + Str(Combo10.SelectedIndex) + Chr(13) + Chr(10)
            Else
                If (iregs = 0 Or (iregs > 0 And Combo10.SelectedIndex > 0)) And Combo10.SelectedIndex = 1 Then HelpText.Text = HelpText.Text + "Расчет на нагрузку 1" + Chr(13) + Chr(10)
                If (iregs = 0 Or (iregs > 0 And Combo10.SelectedIndex > 0)) And Combo10.SelectedIndex > 1 Then HelpText.Text = HelpText.Text + "Расчет на нагрузку 1 и" + Str(Combo10.SelectedIndex) + Chr(13) + Chr(10)
            End If
            HelpText.Text = HelpText.Text + "---------------------------------------" + Chr(13) + Chr(10)
            HelpText.Text = HelpText.Text + "Количество свай - " + Str(iks1) + Chr(13) + Chr(10)
        End If
        ' SvvCount and ikolsvv_ hold the pile count: the positions placed, or for a pile field
        ' with removed rows, only the piles kept.
        SvvCount = iks1
        ikolsvv_ = iks1
        If bpole = True And Not iksv = iks1 Then
            If bindxx = True Or b_cmd1_press = True Then HelpText.Text = HelpText.Text + "Количество убранных свай: " + Format(iks1 - iksv, "0") + Chr(13) + Chr(10)
            SvvCount = iksv
            ikolsvv_ = iksv
        End If

        ' A regular layout (Grid1 hidden) reports the design spacings drms and drmr; a pile field
        ' reports the smallest measured spacing for both axes.
        If Grid1.Visible = False And iks1 > 1 Then
            If bindxx = True Or b_cmd1_press = True Then HelpText.Text = HelpText.Text + "Расстояние между вертикальными осями свай: " + Format(drms, "0.000") + Chr(13) + Chr(10)
            nrasx = drms
        End If

        If Grid1.Visible = False And iks1 > 1 Then
            If bindxx = True Or b_cmd1_press = True Then HelpText.Text = HelpText.Text + "Расстояние между горизонтальными осями свай: " + Format(drmr, "0.000") + Chr(13) + Chr(10)
            nrasy = drmr
        End If
        If bpole = True And iksv > 1 Then
            If bindxx = True Or b_cmd1_press = True Then HelpText.Text = HelpText.Text + "MIN расстояние между осями свай: " + Format(_pileAxisSpacing, "0.000") + Chr(13) + Chr(10)
            nrasx = _pileAxisSpacing
            nrasy = _pileAxisSpacing
        End If
        If bpole = False And iks1 > 1 Then
            If bindxx = True Or b_cmd1_press = True Then HelpText.Text = HelpText.Text + "MIN расстояние между осями свай: " + Format(_pileAxisSpacing, "0.000") + Chr(13) + Chr(10)

        End If

        ' n_rqn_rmin takes the measured minimum; its X and Y companions are replaced by it
        ' whenever Grid1 is visible.
        n_rqn_rmin = _pileAxisSpacing
        n_rqn_rminx = nrasx
        n_rqn_rminy = nrasy

        If Grid1.Visible = True Then
            n_rqn_rminx = _pileAxisSpacing
            n_rqn_rminy = _pileAxisSpacing
        End If

        If (_capSideX > 2.1 Or _capSideY > 2.1) And (dsyss <> Val(SysText999) And dsysss + 1 <> Val(SysText99) And dsysss - 1 <> Val(SysText999)) Then GoTo 83484

        ' drawline runs when _Text2_0 holds more than 1, on full runs only.
        If Val(_Text2_0.Text) > 1 And b_contr_rasch_plita = False Then Call drawline()
        ' With b_cmd1_press set the whole material part below is skipped.
        If b_cmd1_press = True Then
        Else

            If _grillageLength > 5 And (Not dsyss = Val(SysText99) And Not dsyss + 1 = Val(SysText99) And Not dsyss - 1 = Val(SysText99)) Then GoTo 92386

            ' For bored piles dss is scaled by 0.89 for the face and punching steps and set back
            ' from field 3 near the end.
            If BoredPileItem.Checked = True Then
                dss = Val(Text2(3).Text) * 0.89
            End If

            sros19 = ""

            ' sros19 is character 50 of column 93 in the selected sros row, read here only for
            ' base types 0 and 5: "1" adds a pedestal pair along X (column 127), "2" along Y
            ' (column 128), "3" both, "0" none. Other base types leave it empty.
            If regb = 0 Or regb = 5 Then
                sros19 = Mid(sros(PileGrid.Row, 93), 50, 1)
            End If
            If b_contr_rasch_plita = False Then
                ReportBox.BackColor = Color.White
                If bindxx = True Then
                    ReportBox.Text = ""
                    ReportBox.Text = ReportBox.Text & "Результаты расчета по материалу :" + Chr(13) + Chr(10)
                    If ikolp = 1 Then ReportBox.Text = ReportBox.Text + "(расчет выполняем с учетом одного подколонника) :" + Chr(13) + Chr(10)
                    ReportBox.Text = ReportBox.Text & "---------------------------------------" + Chr(13) + Chr(10)
                    ReportBox.Text = ReportBox.Text & "Исходные данные :" + Chr(13) + Chr(10)
                End If
                If _grillageLength > 5 And Not dsysss = Val(SysText999) And Not dsysss + 1 = Val(SysText999) And Not dsysss - 1 = Val(SysText999) Then GoTo 83484
                If _grillageLength > 5 And Not dsysss = Val(SysText99) And Not dsyss + 1 = Val(SysText999) And Not dsysss - 1 = Val(SysText999) Then GoTo 83484
                If bindxx = True Then

                    If Not Combo1.Text = "Задать" Then
                        ReportBox.Text = ReportBox.Text & "Класс бетона :" & Combo1.Text & Chr(13) & Chr(10)
                    Else
                        ReportBox.Text = ReportBox.Text & "Класс бетона : (задан пользователем)" & Chr(13) & Chr(10)
                        ReportBox.Text = ReportBox.Text & "Rbt =" & Text2(25).Text & "т/м2" & Chr(13) & Chr(10)
                    End If
                End If
                ' Both concrete fields 24 and 25 must be non-zero; field 25 is the Rbt value used
                ' in the punching capacity.
                If Val(Text2(24).Text) = 0 Or Val(Text2(25).Text) = 0 Then
                    ReportBox.BackColor = Color.Red
                    ReportBox.Text = ReportBox.Text + "Не задан класс бетона !" + Chr(13) + Chr(10)
                    ReleasePlanImage(gr1, p1)
                    Exit Sub
                End If

                ' dh01 is the working height: field 10 less fields 22 and 23, less 1.5 × Combo3 /
                ' 1000 when field 23 is set, else Text1(20) / 100. Example: 1.2 − 0 − 0 − 10 / 100
                ' = 1.1.
                If Val(Text2(23).Text) > 0 Then
                    dh01 = Val(Text2(10).Text) - Val(Text2(22).Text) - Val(Text2(23).Text) - (Val(Combo3.Text) / 1000 * 1.5)
                Else
                    dh01 = Val(Text2(10).Text) - Val(Text2(22).Text) - Val(Text2(23).Text) - (Val(Text1(20).Text) / 100)
                End If

                If bindxx = True Then ReportBox.Text = ReportBox.Text & "Рабочая высота сечения h01 :" & Format(dh01, "0.00") & "м" & Chr(13) & Chr(10)
                If dh01 <= 0 Then
                    ReportBox.BackColor = Color.Red
                    ReportBox.Text = ReportBox.Text + "Неверная рабочая высота сечения !" + Chr(13) + Chr(10)
                    ReleasePlanImage(gr1, p1)
                    Exit Sub

                End If
                ' Pedestal faces about the cap centre: _upperOffsetY and _lowerOffsetY are the
                ' faces at lower and higher Y, _leftOffsetX and _rightOffsetX at lower and higher
                ' X, each dxog or dyog wide about dxogx or dyogy. Example: dxog = 0.6 and dxogx =
                ' 0.1 give −0.2 and 0.4.
                _upperOffsetY = -(dyog / 2) + dyogy
                _lowerOffsetY = dyog / 2 + dyogy
                _leftOffsetX = -(dxog / 2) + dxogx
                _rightOffsetX = dxog / 2 + dxogx

                If sros19 = "2" Or sros19 = "3" Then

                    ' Pedestal pairs widen the faces by half the column 128 or 127 size.
                    ' _spanY and _spanX are that size in metres less the pedestal
                    ' extent; the span formulas below use them.
                    _upperOffsetY = _upperOffsetY - (Val(sros(PileGrid.Row, 128)) / 2000)
                    _lowerOffsetY = _lowerOffsetY + (Val(sros(PileGrid.Row, 128)) / 2000)

                    _spanY = (Val(sros(PileGrid.Row, 128)) / 1000) - dyog

                End If
                If sros19 = "1" Or sros19 = "3" Then
                    _leftOffsetX = _leftOffsetX - (Val(sros(PileGrid.Row, 127)) / 2000)
                    _rightOffsetX = _rightOffsetX + (Val(sros(PileGrid.Row, 127)) / 2000)
                    _spanX = (Val(sros(PileGrid.Row, 127)) / 1000) - dxog
                End If


                ' dysv_mp and dysn_mp (Y) and dxsl_mp and dxsp_mp (X) are the inner faces of a
                ' pedestal pair, the ends of the span between them. Example: column 128 = 2000,
                ' dyog = 0.5, dyogy = 0 give −0.75 and 0.75, a span of 1.5.
                If Not sros19 = "0" Then

                    If sros19 = "2" Or sros19 = "3" Then

                        dysv_mp = dyog / 2 + dyogy - (Val(sros(PileGrid.Row, 128)) / 2000)
                        dysn_mp = -(dyog / 2) + dyogy + (Val(sros(PileGrid.Row, 128)) / 2000)

                    End If
                    If sros19 = "1" Or sros19 = "3" Then

                        dxsl_mp = dxog / 2 + dxogx - (Val(sros(PileGrid.Row, 127)) / 2000)
                        dxsp_mp = -(dxog / 2) + dxogx + (Val(sros(PileGrid.Row, 127)) / 2000)

                    End If
                End If

                ' dcv1, dcn1, dcl1 and dcp1 list the distinct section distances for each face, −1
                ' ending a list, at most 100 entries. A re-check keeps the lists of the last full
                ' run.
                dcv = -1000
                dcn = -1000
                dcl = -1000
                dcp = -1000
                For i_q = 1 To 100
                    dcv1(i_q) = -1
                    dcn1(i_q) = -1
                    dcl1(i_q) = -1
                    dcp1(i_q) = -1
                Next i_q

                If Not sros19 = "0" Then

                    dcv_mp = -1000
                    dcn_mp = -1000
                    dcl_mp = -1000
                    dcp_mp = -1000
                    For i_q = 1 To 100

                        dcv1_mp(i_q) = -1
                        dcn1_mp(i_q) = -1
                        dcl1_mp(i_q) = -1
                        dcp1_mp(i_q) = -1


                    Next i_q


                End If
            End If

            ' The load per listed section restarts at zero on every run, re-checks included.
            For i_q = 1 To 100
                dcvp1(i_q) = 0
                dcnp1(i_q) = 0
                dclp1(i_q) = 0
                dcpp1(i_q) = 0
            Next i_q
            If Not sros19 = "0" Then
                For i_q = 1 To 100
                    dcvp1_mp(i_q) = 0
                    dcnp1_mp(i_q) = 0
                    dclp1_mp(i_q) = 0
                    dcpp1_mp(i_q) = 0
                    _sectionMomentX(i_q) = 0

                    _sectionMomentY(i_q) = 0

                Next i_q

            End If
            ' dsvp, dsnp, dslp and dspp total the loads of piles outside each face; the m-suffixed
            ' sums add their moments about that face. The _mp sums do the same for the pedestal
            ' span.
            dsvp = 0
            dsnp = 0
            dslp = 0
            dspp = 0
            dsvpm = 0
            dsnpm = 0
            dslpm = 0
            dsppm = 0

            dsvp_mp = 0
            dsnp_mp = 0
            dslp_mp = 0
            dspp_mp = 0
            dsvpm_mp = 0
            dsnpm_mp = 0
            dslpm_mp = 0
            dsppm_mp = 0

            If syscheck = "" Then GoTo 83484
            ' dqz is subtracted from each pile load in the span formulas and is zero here.
            dqz = 0
            If b_contr_rasch_plita = False Then

                ' Thin black pen for the marks drawn in the face loop; it widens to 5 before the
                ' corner markers.
                _linePen.Width = 1
                _linePen.Color = Color.Black
            End If
            ' For each pile, the four outer faces and any pedestal span are tested. A pile wholly
            ' beyond a face (within 0.0001 plus nry or nrx) adds its load and moment; on a full
            ' run its distance z1 is listed if new and a small chevron is drawn on the pile edge
            ' facing that face.
            For i_q0 = 1 To iksvcoor
                If coory1(i_q0) + dss / 2 <= _upperOffsetY + 0.0001 + nry Then
                    If _handlingSuspended = 0 Then

                        ' z1 is the clear distance from the face to the pile's near edge; the
                        ' moment arm adds back dss / 2 and nry. Example: centre 0.8 from the face,
                        ' size 0.3, nry = 0.1: z1 = 0.65 and a load of 120 adds 120 × 0.9 = 108.
                        z1 = (Math.Abs(coory1(i_q0) - _upperOffsetY)) - dss / 2


                        If b_contr_rasch_plita = False Then
                            graf_.DrawLine(_linePen, CInt(_drawScale * (_capSideX / 2 + coorx1(i_q0) - dss / 4)), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + coory1(i_q0) + dss / 2)), CInt(_drawScale * (_capSideX / 2 + coorx1(i_q0))), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + coory1(i_q0) + dss / 4 + dss / 2)))

                            graf_.DrawLine(_linePen, CInt(_drawScale * (_capSideX / 2 + coorx1(i_q0))), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + coory1(i_q0) + dss / 4 + dss / 2)), CInt(_drawScale * (_capSideX / 2 + coorx1(i_q0) + dss / 4)), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + coory1(i_q0) + dss / 2)))
                            ' Lists z1 once: the scan stops at an equal value or at the first −1
                            ' slot, which it fills.
                            For im = 1 To 100
                                If dcv1(im) = z1 Then Exit For
                                If dcv1(im) = -1 Then
                                    dcv1(im) = z1
                                    Exit For
                                End If
                            Next im
                        End If

                        dsvp = dsvp + coorp(i_q0)

                        dsvpm = dsvpm + (coorp(i_q0) * ((z1 + (dss / 2)) + nry))

                    End If
                End If
                ' Lower half of the Y span: the pile lies wholly beyond the inner face dysv_mp and
                ' its centre is not past dyogy.
                If coory1(i_q0) - dss / 2 >= dysv_mp And (sros19 = "3" Or sros19 = "2") And coory1(i_q0) <= dyogy Then
                    If _handlingSuspended = 0 Then

                        If b_contr_rasch_plita = False Then
                            graf_.DrawLine(_linePen, CInt(_drawScale * (_capSideX / 2 + coorx1(i_q0) - dss / 4)), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + coory1(i_q0) - dss / 2)), CInt(_drawScale * (_capSideX / 2 + coorx1(i_q0))), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + coory1(i_q0) - dss / 2 - dss / 4)))

                            graf_.DrawLine(_linePen, CInt(_drawScale * (_capSideX / 2 + coorx1(i_q0))), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + coory1(i_q0) - dss / 2 - dss / 4)), CInt(_drawScale * (_capSideX / 2 + coorx1(i_q0) + dss / 4)), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + coory1(i_q0) - dss / 2)))

                            z1 = (Math.Abs(coory1(i_q0) - dysv_mp)) - dss / 2
                            For im = 1 To 100
                                If dcv1_mp(im) = z1 Then Exit For
                                If dcv1_mp(im) = -1 Then
                                    dcv1_mp(im) = z1
                                    Exit For
                                End If
                            Next im

                        End If

                        ' Here z1 is the centre distance from the inner face, not the edge
                        ' distance listed above.
                        z1 = Math.Abs(coory1(i_q0) - dysv_mp)
                        dsvp_mp = dsvp_mp + coorp(i_q0)
                        ' Piles between the faces act on a span L = _spanY + 2·nry as point
                        ' loads at a = z1 + nry, b = L - a. These are the fixed-end moments
                        ' P·a·b²/L² and P·a²·b/L². Example: P = 100, L = 2, a = 0.5 gives 28.1 and
                        ' 9.4.
                        dsvpm_mp = dsvpm_mp + (coorp(i_q0) - dqz) * ((z1) + (nry)) * (_spanY - (z1) + nry) ^ 2 / (((_spanY) + (nry * 2)) ^ 2)
                        dsnpm_mp = dsnpm_mp + ((coorp(i_q0) - dqz) * ((z1) + (nry)) ^ 2 * (_spanY - (z1) + nry)) / (((_spanY) + (nry * 2)) ^ 2)
                    End If
                End If

                ' The X faces follow the Y logic with coorx1 and nrx, starting with the face at
                ' lower X.
                If coorx1(i_q0) + dss / 2 <= _leftOffsetX + 0.0001 + nrx Then
                    If _handlingSuspended = 0 Then

                        z1 = (Math.Abs(coorx1(i_q0) + dss / 2 - _leftOffsetX))
                        If b_contr_rasch_plita = False Then
                            graf_.DrawLine(_linePen, CInt(_drawScale * (_capSideX / 2 + coorx1(i_q0) + dss / 2)), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + coory1(i_q0) + dss / 4)), CInt(_drawScale * (_capSideX / 2 + coorx1(i_q0) + dss / 2 + dss / 4)), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + coory1(i_q0))))

                            graf_.DrawLine(_linePen, CInt(_drawScale * (_capSideX / 2 + coorx1(i_q0) + dss / 2 + dss / 4)), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + coory1(i_q0))), CInt(_drawScale * (_capSideX / 2 + coorx1(i_q0) + dss / 2)), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + coory1(i_q0) - dss / 4)))
                            For im = 1 To 100
                                If dcl1(im) = z1 Then Exit For
                                If dcl1(im) = -1 Then
                                    dcl1(im) = z1
                                    Exit For
                                End If
                            Next im

                        End If

                        dslp = dslp + coorp(i_q0)

                        dslpm = dslpm + coorp(i_q0) * ((z1 + (dss / 2)) + (nrx))

                    End If
                End If

                ' Lower half of the X span, between the inner face dxsl_mp and dxogx.
                If coorx1(i_q0) - dss / 2 >= dxsl_mp And (sros19 = "3" Or sros19 = "1") And coorx1(i_q0) <= dxogx Then
                    If _handlingSuspended = 0 Then

                        If b_contr_rasch_plita = False Then

                            graf_.DrawLine(_linePen, CInt(_drawScale * (_capSideX / 2 + coorx1(i_q0) - dss / 2)), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + coory1(i_q0) + dss / 4)), CInt(_drawScale * (_capSideX / 2 + coorx1(i_q0) - dss / 2 - dss / 4)), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + coory1(i_q0))))

                            graf_.DrawLine(_linePen, CInt(_drawScale * (_capSideX / 2 + coorx1(i_q0) - dss / 2 - dss / 4)), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + coory1(i_q0))), CInt(_drawScale * (_capSideX / 2 + coorx1(i_q0) - dss / 2)), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + coory1(i_q0) - dss / 4)))

                            z1 = (Math.Abs((coorx1(i_q0) - dxsl_mp))) - dss / 2

                            For im = 1 To 100
                                If dcl1_mp(im) = z1 Then Exit For
                                If dcl1_mp(im) = -1 Then
                                    dcl1_mp(im) = z1
                                    Exit For
                                End If
                            Next im

                        End If

                        z1 = Math.Abs(coorx1(i_q0) - dxsl_mp)
                        dslp_mp = dslp_mp + coorp(i_q0)

                        dslpm_mp = dslpm_mp + (coorp(i_q0) - dqz) * ((z1) + (nrx)) * (_spanX - (z1) + nrx) ^ 2 / ((_spanX) + (nrx * 2)) ^ 2
                        dsppm_mp = dsppm_mp + ((coorp(i_q0) - dqz) * ((z1) + (nrx)) ^ 2 * (_spanX - (z1) + nrx)) / ((_spanX) + (nrx * 2)) ^ 2

                    End If
                End If

                If coory1(i_q0) - dss / 2 >= _lowerOffsetY - 0.0001 - nry Then
                    If _handlingSuspended = 0 Then
                        z1 = (Math.Abs(coory1(i_q0) - dss / 2 - _lowerOffsetY))
                        If b_contr_rasch_plita = False Then
                            graf_.DrawLine(_linePen, CInt(_drawScale * (_capSideX / 2 + coorx1(i_q0) - dss / 4)), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + coory1(i_q0) - dss / 2)), CInt(_drawScale * (_capSideX / 2 + coorx1(i_q0))), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + coory1(i_q0) - dss / 2 - dss / 4)))

                            graf_.DrawLine(_linePen, CInt(_drawScale * (_capSideX / 2 + coorx1(i_q0))), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + coory1(i_q0) - dss / 2 - dss / 4)), CInt(_drawScale * (_capSideX / 2 + coorx1(i_q0) + dss / 4)), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + coory1(i_q0) - dss / 2)))
                            For im = 1 To 100
                                If dcn1(im) = z1 Then Exit For
                                If dcn1(im) = -1 Then
                                    dcn1(im) = z1
                                    Exit For
                                End If
                            Next im
                        End If

                        dsnp = dsnp + coorp(i_q0)
                        dsnpm = dsnpm + coorp(i_q0) * ((z1 + (dss / 2)) + (nry))

                    End If
                End If
                ' Upper half of the Y span: the distance is taken from dysn_mp, so the two
                ' fixed-end moments go to the opposite ends from the lower half.
                If coory1(i_q0) + dss / 2 < dysn_mp And (sros19 = "3" Or sros19 = "2") And coory1(i_q0) > dyogy Then
                    If _handlingSuspended = 0 Then

                        If b_contr_rasch_plita = False Then
                            graf_.DrawLine(_linePen, CInt(_drawScale * (_capSideX / 2 + coorx1(i_q0) - dss / 4)), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + coory1(i_q0) + dss / 2)), CInt(_drawScale * (_capSideX / 2 + coorx1(i_q0))), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + coory1(i_q0) + dss / 4 + dss / 2)))

                            graf_.DrawLine(_linePen, CInt(_drawScale * (_capSideX / 2 + coorx1(i_q0))), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + coory1(i_q0) + dss / 4 + dss / 2)), CInt(_drawScale * (_capSideX / 2 + coorx1(i_q0) + dss / 4)), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + coory1(i_q0) + dss / 2)))

                            z1 = (Math.Abs(coory1(i_q0) - dysn_mp)) - dss / 2

                            For im = 1 To 100
                                If dcn1_mp(im) = z1 Then Exit For
                                If dcn1_mp(im) = -1 Then
                                    dcn1_mp(im) = z1
                                    Exit For
                                End If
                            Next im

                        End If

                        z1 = Math.Abs(coory1(i_q0) - dysn_mp)
                        dsnp_mp = dsnp_mp + coorp(i_q0)
                        dsnpm_mp = dsnpm_mp + (coorp(i_q0) - dqz) * ((z1) + (nry)) * (_spanY - (z1) + nry) ^ 2 / ((_spanY) + (nry * 2)) ^ 2
                        dsvpm_mp = dsvpm_mp + ((coorp(i_q0) - dqz) * ((z1) + (nry)) ^ 2 * (_spanY - (z1) + nry)) / ((_spanY) + (nry * 2)) ^ 2


                    End If
                End If

                ' Face at higher X, measured as for the face at higher Y.
                If coorx1(i_q0) - dss / 2 >= _rightOffsetX - 0.0001 - nrx Then
                    If _handlingSuspended = 0 Then
                        z1 = (Math.Abs(coorx1(i_q0) - dss / 2 - _rightOffsetX))
                        If b_contr_rasch_plita = False Then
                            graf_.DrawLine(_linePen, CInt(_drawScale * (_capSideX / 2 + coorx1(i_q0) - dss / 2)), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + coory1(i_q0) + dss / 4)), CInt(_drawScale * (_capSideX / 2 + coorx1(i_q0) - dss / 2 - dss / 4)), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + coory1(i_q0))))

                            graf_.DrawLine(_linePen, CInt(_drawScale * (_capSideX / 2 + coorx1(i_q0) - dss / 2 - dss / 4)), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + coory1(i_q0))), CInt(_drawScale * (_capSideX / 2 + coorx1(i_q0) - dss / 2)), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + coory1(i_q0) - dss / 4)))
                            For im = 1 To 100
                                If dcp1(im) = z1 Then Exit For
                                If dcp1(im) = -1 Then
                                    dcp1(im) = z1
                                    Exit For
                                End If
                            Next im
                        End If

                        dspp = dspp + coorp(i_q0)
                        dsppm = dsppm + coorp(i_q0) * ((z1 + (dss / 2)) + (nrx))
                    End If
                End If

                If coorx1(i_q0) + dss / 2 < dxsp_mp And (sros19 = "3" Or sros19 = "1") And coorx1(i_q0) > dxogx Then
                    If _handlingSuspended = 0 Then

                        If b_contr_rasch_plita = False Then

                            graf_.DrawLine(_linePen, CInt(_drawScale * (_capSideX / 2 + coorx1(i_q0) + dss / 2)), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + coory1(i_q0) + dss / 4)), CInt(_drawScale * (_capSideX / 2 + coorx1(i_q0) + dss / 2 + dss / 4)), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + coory1(i_q0))))

                            graf_.DrawLine(_linePen, CInt(_drawScale * (_capSideX / 2 + coorx1(i_q0) + dss / 2 + dss / 4)), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + coory1(i_q0))), CInt(_drawScale * (_capSideX / 2 + coorx1(i_q0) + dss / 2)), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + coory1(i_q0) - dss / 4)))

                            z1 = (Math.Abs(coorx1(i_q0) - dxsp_mp)) - dss / 2
                            For im = 1 To 100
                                If dcp1_mp(im) = z1 Then Exit For
                                If dcp1_mp(im) = -1 Then
                                    dcp1_mp(im) = z1
                                    Exit For
                                End If
                            Next im

                        End If

                        z1 = Math.Abs(coorx1(i_q0) - dxsp_mp)
                        dspp_mp = dspp_mp + coorp(i_q0)
                        dsppm_mp = dsppm_mp + (coorp(i_q0) - dqz) * ((z1) + (nrx)) * (_spanX - (z1) + nrx) ^ 2 / ((_spanX) + (nrx * 2)) ^ 2

                        dslpm_mp = dslpm_mp + ((coorp(i_q0) - dqz) * ((z1) + (nrx)) ^ 2 * (_spanX - (z1) + nrx)) / ((_spanX) + (nrx * 2)) ^ 2

                    End If
                End If

            Next i_q0

            ' For each face, each listed section gets the loads of piles whose near edge lies at
            ' or beyond it, less 1e-6. Example: edge distances 0.2 and 0.9 with loads 100 and 120
            ' give 220 at 0.2 and 120 at 0.9. This loop has no nry or nrx allowance.
            For i_q0 = 1 To iksvcoor
                If coory1(i_q0) + dss / 2 <= _upperOffsetY + 0.0001 Then
                    If _handlingSuspended = 0 Then

                        z1 = Math.Abs(coory1(i_q0) + dss / 2 - _upperOffsetY)
                        For im = 1 To 100
                            If dcv1(im) = -1 Then Exit For
                            If dcv1(im) - 0.000001 <= z1 Then
                                dcvp1(im) = dcvp1(im) + coorp(i_q0)

                            End If

                        Next im
                    End If

                End If

                ' For the pedestal span the pile's centre distance from the inner face is compared
                ' with the listed distances.
                If coory1(i_q0) - dss / 2 >= dysv_mp - 0.0001 And (sros19 = "3" Or sros19 = "2") And coory1(i_q0) - 0.0001 <= dyogy Then
                    If _handlingSuspended = 0 Then

                        z1 = Math.Abs(coory1(i_q0) - dysv_mp)
                        For im = 1 To 100
                            If dcv1_mp(im) = -1 Then Exit For
                            If dcv1_mp(im) - 0.000001 <= z1 Then
                                dcvp1_mp(im) = dcvp1_mp(im) + coorp(i_q0)

                            End If

                        Next im
                    End If

                End If

                If coorx1(i_q0) + dss / 2 <= _leftOffsetX + 0.0001 Then
                    If _handlingSuspended = 0 Then

                        z1 = (Math.Abs(coorx1(i_q0) + dss / 2 - _leftOffsetX))
                        For im = 1 To 100
                            If dcl1(im) = -1 Then Exit For
                            If dcl1(im) - 0.000001 <= z1 Then
                                dclp1(im) = dclp1(im) + coorp(i_q0)
                            End If

                        Next im
                    End If

                End If

                If coorx1(i_q0) - dss / 2 >= dxsl_mp - 0.0001 And (sros19 = "3" Or sros19 = "1") And coorx1(i_q0) - 0.0001 <= dxogx Then
                    If _handlingSuspended = 0 Then

                        z1 = (Math.Abs(coorx1(i_q0) - dxsl_mp))
                        For im = 1 To 100

                            If dcl1_mp(im) = -1 Then Exit For
                            If dcl1_mp(im) - 0.000001 <= z1 Then
                                dclp1_mp(im) = dclp1_mp(im) + coorp(i_q0)

                            End If

                        Next im
                    End If

                End If

                If coory1(i_q0) - dss / 2 >= _lowerOffsetY - 0.0001 Then
                    If _handlingSuspended = 0 Then

                        z1 = Math.Abs(coory1(i_q0) - dss / 2 - _lowerOffsetY)
                        For im = 1 To 100

                            If dcn1(im) = -1 Then Exit For
                            If dcn1(im) - 0.000001 <= z1 Then
                                dcnp1(im) = dcnp1(im) + coorp(i_q0)

                            End If

                        Next im
                    End If

                End If
                If coory1(i_q0) + dss / 2 <= dysn_mp + 0.0001 And (sros19 = "3" Or sros19 = "2") And coory1(i_q0) + 0.0001 >= dyogy Then
                    If _handlingSuspended = 0 Then

                        z1 = Math.Abs(coory1(i_q0) - dysn_mp)
                        For im = 1 To 100

                            If dcn1_mp(im) = -1 Then Exit For
                            If dcn1_mp(im) - 0.000001 <= z1 Then
                                dcnp1_mp(im) = dcnp1_mp(im) + coorp(i_q0)

                            End If

                        Next im
                    End If

                End If

                If coorx1(i_q0) - dss / 2 >= _rightOffsetX - 0.0001 Then
                    If _handlingSuspended = 0 Then

                        z1 = Math.Abs(coorx1(i_q0) - dss / 2 - _rightOffsetX)
                        For im = 1 To 100

                            If dcp1(im) = -1 Then Exit For
                            If dcp1(im) - 0.000001 <= z1 Then
                                dcpp1(im) = dcpp1(im) + coorp(i_q0)


                            End If

                        Next im
                    End If

                End If
                If coorx1(i_q0) + dss / 2 <= dxsp_mp + 0.0001 And (sros19 = "3" Or sros19 = "1") And coorx1(i_q0) + 0.0001 >= dxogx Then
                    If _handlingSuspended = 0 Then

                        z1 = Math.Abs(coorx1(i_q0) - dxsp_mp)
                        For im = 1 To 100
                            If dcp1_mp(im) = -1 Then Exit For
                            If dcp1_mp(im) - 0.000001 <= z1 Then
                                dcpp1_mp(im) = dcpp1_mp(im) + coorp(i_q0)
                            End If

                        Next im
                    End If

                End If
                ' Piles in the whole span add simply supported moments at each listed section x =
                ' distance + dss / 2 + nry on L = _spanY + 2·nry, with a = z1 + nry and b = L − a:
                ' P·b·x / L before the load, P·a·(L − x) / L after it. Example: P = 100, L = 2, a
                ' = 0.6, x = 0.4 gives 28.
                If coory1(i_q0) + dss / 2 <= dysn_mp + 0.0001 And coory1(i_q0) - dss / 2 >= dysv_mp - 0.0001 And (sros19 = "3" Or sros19 = "2") Then
                    If _handlingSuspended = 0 Then
                        z1 = Math.Abs(coory1(i_q0) - dysv_mp)
                        For im = 1 To 100
                            If dcv1_mp(im) = -1 Then
                                ' ikress_wall counts the lower-face sections so the upper-face
                                ' sections follow them in _sectionMomentY.
                                ikress_wall = im - 1
                                Exit For
                            End If

                            If ((dcv1_mp(im) + dss / 2) < z1) Then
                                _sectionMomentY(im) = _sectionMomentY(im) + ((coorp(i_q0) - dqz) * (_spanY - (z1) + nry) / ((_spanY) + (nry * 2)) * ((dcv1_mp(im) + dss / 2) + (nry)))
                            Else
                                _sectionMomentY(im) = _sectionMomentY(im) + ((coorp(i_q0) - dqz) * ((z1) + (nry)) / ((_spanY) + (nry * 2))) * (_spanY - ((dcv1_mp(im) + dss / 2)) + (nry))
                            End If
                        Next im

                        z1 = Math.Abs(coory1(i_q0) - dysn_mp)
                        For im = 1 To 100
                            If dcn1_mp(im) = -1 Then Exit For

                            If (((dcn1_mp(im) + dss / 2)) <= z1) Then
                                _sectionMomentY(im + ikress_wall) = _sectionMomentY(im + ikress_wall) + ((coorp(i_q0) - dqz) * (_spanY - (z1) + nry) / ((_spanY) + (nry * 2)) * (((dcn1_mp(im) + dss / 2)) + (nry)))

                            Else
                                _sectionMomentY(im + ikress_wall) = _sectionMomentY(im + ikress_wall) + ((coorp(i_q0) - dqz) * ((z1) + (nry)) / ((_spanY) + (nry * 2))) * (_spanY - ((dcn1_mp(im) + dss / 2)) + (nry))

                            End If
                        Next im

                    End If
                End If

                If coorx1(i_q0) - dss / 2 >= dxsl_mp - 0.0001 And coorx1(i_q0) + dss / 2 <= dxsp_mp + 0.0001 And (sros19 = "3" Or sros19 = "1") Then
                    If _handlingSuspended = 0 Then
                        z1 = Math.Abs(coorx1(i_q0) - dxsl_mp)
                        For im = 1 To 100
                            If dcl1_mp(im) = -1 Then
                                ' Here ikress_wall takes the index of the first free slot, and the
                                ' right-face sections are stored after it.
                                ikress_wall = im
                                Exit For
                            End If

                            If ((dcl1_mp(im) + dss / 2) <= z1) Then


                                _sectionMomentX(im) = _sectionMomentX(im) + ((coorp(i_q0) - dqz) * (_spanX - (z1) + nrx) / ((_spanX) + (nrx * 2))) * ((dcl1_mp(im) + dss / 2) + (nrx))
                            Else

                                _sectionMomentX(im) = _sectionMomentX(im) + ((coorp(i_q0) - dqz) * ((z1) + (nrx)) / ((_spanX) + (nrx * 2))) * (_spanX - ((dcl1_mp(im) + dss / 2)) + (nrx))

                            End If
                        Next im

                        z1 = Math.Abs(coorx1(i_q0) - dxsp_mp)
                        For im = 1 To 100
                            If dcp1_mp(im) = -1 Then Exit For

                            If ((dcp1_mp(im) + dss / 2) <= z1) Then

                                _sectionMomentX(im + ikress_wall) = _sectionMomentX(im + ikress_wall) + ((coorp(i_q0) - dqz) * (_spanX - (z1) + nrx) / ((_spanX) + (nrx * 2))) * ((dcp1_mp(im) + dss / 2) + (nrx))
                            Else

                                _sectionMomentX(im + ikress_wall) = _sectionMomentX(im + ikress_wall) + ((coorp(i_q0) - dqz) * ((z1) + (nrx)) / ((_spanX) + (nrx * 2))) * (_spanX - ((dcp1_mp(im) + dss / 2)) + (nrx))

                            End If
                        Next im
                    End If
                End If
            Next i_q0


            ' The largest span section moments go to dc_m_pry_max and dc_m_prx_max, and
            ' dc_m_pry_min and dc_m_prx_min take the larger of each pair of fixed-end sums; all
            ' start at zero, so negative values leave them at zero.
            dc_m_pry_max = 0
            dc_m_prx_max = 0
            dc_m_pry_min = 0
            dc_m_prx_min = 0

            If sros19 = "3" Or sros19 = "2" Then
                For im = 1 To 100
                    If _sectionMomentY(im) = -1 Then Exit For
                    If dc_m_pry_max < _sectionMomentY(im) Then

                        dc_m_pry_max = _sectionMomentY(im)
                    End If
                Next im
            End If
            If sros19 = "3" Or sros19 = "1" Then
                For im = 1 To 100
                    If _sectionMomentX(im) = -1 Then Exit For
                    If dc_m_prx_max < _sectionMomentX(im) Then

                        dc_m_prx_max = _sectionMomentX(im)
                    End If
                Next im
            End If
            If dc_m_prx_min < dslpm_mp Then dc_m_prx_min = dslpm_mp
            If dc_m_prx_min < dsppm_mp Then dc_m_prx_min = dsppm_mp

            If dc_m_pry_min < dsvpm_mp Then dc_m_pry_min = dsvpm_mp
            If dc_m_pry_min < dsnpm_mp Then dc_m_pry_min = dsnpm_mp
            ' Corner piles A to D are marked with a lime square of 2·dss / 5 (driven) or a circle
            ' of 2·dss / 7 (bored); a corner with both offsets zero had no pile and is skipped.
            ' Letters are written only when iregs = 0, switching the pen to red and back to lime.
            If b_contr_rasch_plita = False Then
                _linePen.Width = 5

                If _handlingSuspended = 0 And DrivenPileItem.Checked = True Then


                    If ddmrx11 = 0 And ddmry11 = 0 Then
                    Else
                        FillBrush.Color = Color.Lime
                        graf_.FillRectangle(FillBrush, CInt(_drawScale * (_capSideX / 2 + (ddmrx11) - (dss / 5))), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + (ddmry11) + (dss / 5))), CInt(dss / 5 * 2 * _drawScale), CInt(dss / 5 * 2 * _drawScale))

                        If iregs = 0 Then
                            Picture1.ForeColor = Color.Red
                            _linePen.Color = Color.Red
                            graf_.DrawString("A", drawFont1, System.Drawing.Brushes.Red, _drawScale * (_capSideX / 2 + (ddmrx11) + (dss / 5)) + 9, (_canvasHeight - _drawScale * (_capSideY / 2 + (ddmry11) + (dss / 5)) - 7))
                            Picture1.ForeColor = Color.Lime
                            _linePen.Color = Color.Lime
                        End If
                    End If
764:

                    If ddmrx12 = 0 And ddmry12 = 0 Then
                    Else
                        graf_.FillRectangle(FillBrush, CInt(_drawScale * (_capSideX / 2 + (ddmrx12) - (dss / 5))), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + (ddmry12) + (dss / 5))), CInt(dss / 5 * 2 * _drawScale), CInt(dss / 5 * 2 * _drawScale))
                        If iregs = 0 Then
                            Picture1.ForeColor = Color.Red
                            _linePen.Color = Color.Red
                            graf_.DrawString("B", drawFont1, System.Drawing.Brushes.Red, _drawScale * (_capSideX / 2 + (ddmrx12) + (dss / 5)) - dss * _drawScale - 15, (_canvasHeight - _drawScale * (_capSideY / 2 + (ddmry12) + (dss / 5)) - 7))
                            Picture1.ForeColor = Color.Lime
                            _linePen.Color = Color.Lime
                        End If
                    End If
765:

                    If ddmrx13 = 0 And ddmry13 = 0 Then
                    Else

                        graf_.FillRectangle(FillBrush, CInt(_drawScale * (_capSideX / 2 + (ddmrx13) - (dss / 5))), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + (ddmry13) + (dss / 5))), CInt(dss / 5 * 2 * _drawScale), CInt(dss / 5 * 2 * _drawScale))

                        If iregs = 0 Then
                            Picture1.ForeColor = Color.Red
                            _linePen.Color = Color.Red
                            graf_.DrawString("C", drawFont1, System.Drawing.Brushes.Red, _drawScale * (_capSideX / 2 + (ddmrx13) + (dss / 5)) + 9, (_canvasHeight - _drawScale * (_capSideY / 2 + (ddmry13) + (dss / 5)) - 7))
                            Picture1.ForeColor = Color.Lime
                            _linePen.Color = Color.Lime
                        End If

                    End If
766:
                    If ddmrx14 = 0 And ddmry14 = 0 Then
                    Else
                        graf_.FillRectangle(FillBrush, CInt(_drawScale * (_capSideX / 2 + (ddmrx14) - (dss / 5))), CInt(_canvasHeight - _drawScale * (_capSideY / 2 + (ddmry14) + (dss / 5))), CInt(dss / 5 * 2 * _drawScale), CInt(dss / 5 * 2 * _drawScale))

                        If iregs = 0 Then
                            Picture1.ForeColor = Color.Red
                            _linePen.Color = Color.Red
                            graf_.DrawString("D", drawFont1, System.Drawing.Brushes.Red, _drawScale * (_capSideX / 2 + (ddmrx14) + (dss / 5)) - dss * _drawScale - 15, (_canvasHeight - _drawScale * (_capSideY / 2 + (ddmry14) + (dss / 5)) - 7))
                            Picture1.ForeColor = Color.Lime
                            _linePen.Color = Color.Lime
                        End If
                    End If
767:

                End If
                If _handlingSuspended = 0 And BoredPileItem.Checked = True Then

                    If ddmrx11 = 0 And ddmry11 = 0 Then
                    Else

                        _linePen.Color = Color.Lime
                        graf_.DrawEllipse(_linePen, CInt((_drawScale * (_capSideX / 2 + (ddmrx11))) - ((dss / 7 * _drawScale))), CInt((_canvasHeight - _drawScale * (_capSideY / 2 + (ddmry11))) - ((dss / 7 * _drawScale))), CInt(dss / 7 * _drawScale * 2), CInt(dss / 7 * _drawScale * 2))
                        If iregs = 0 Then
                            Picture1.ForeColor = Color.Red
                            _linePen.Color = Color.Red
                            graf_.DrawString("A", drawFont1, System.Drawing.Brushes.Red, _drawScale * (_capSideX / 2 + (ddmrx11)) + dss * _drawScale - 2, (_canvasHeight - _drawScale * (_capSideY / 2 + (ddmry11)) - 5))
                            Picture1.ForeColor = Color.Lime
                            _linePen.Color = Color.Lime
                        End If

                    End If
768:
                    If ddmrx12 = 0 And ddmry12 = 0 Then
                    Else

                        graf_.DrawEllipse(_linePen, CInt((_drawScale * (_capSideX / 2 + (ddmrx12))) - ((dss / 7 * _drawScale))), CInt((_canvasHeight - _drawScale * (_capSideY / 2 + (ddmry12))) - ((dss / 7 * _drawScale))), CInt(dss / 7 * _drawScale * 2), CInt(dss / 7 * _drawScale * 2))

                        If iregs = 0 Then
                            Picture1.ForeColor = Color.Red
                            _linePen.Color = Color.Red
                            graf_.DrawString("B", drawFont1, System.Drawing.Brushes.Red, _drawScale * (_capSideX / 2 + (ddmrx12)) - dss * _drawScale - 10, (_canvasHeight - _drawScale * (_capSideY / 2 + (ddmry12)) - 5))
                            Picture1.ForeColor = Color.Lime
                            _linePen.Color = Color.Lime
                        End If
                    End If
769:
                    If ddmrx13 = 0 And ddmry13 = 0 Then
                    Else

                        graf_.DrawEllipse(_linePen, CInt((_drawScale * (_capSideX / 2 + (ddmrx13))) - ((dss / 7 * _drawScale))), CInt((_canvasHeight - _drawScale * (_capSideY / 2 + (ddmry13))) - ((dss / 7 * _drawScale))), CInt(dss / 7 * _drawScale * 2), CInt(dss / 7 * _drawScale * 2))

                        If iregs = 0 Then
                            Picture1.ForeColor = Color.Red
                            _linePen.Color = Color.Red
                            graf_.DrawString("C", drawFont1, System.Drawing.Brushes.Red, _drawScale * (_capSideX / 2 + (ddmrx13)) + dss * _drawScale - 2, (_canvasHeight - _drawScale * (_capSideY / 2 + (ddmry13)) - 5))
                            Picture1.ForeColor = Color.Lime
                            _linePen.Color = Color.Lime
                        End If
                    End If
770:

                    If ddmrx14 = 0 And ddmry14 = 0 Then
                    Else

                        graf_.DrawEllipse(_linePen, CInt((_drawScale * (_capSideX / 2 + (ddmrx14))) - ((dss / 7 * _drawScale))), CInt((_canvasHeight - _drawScale * (_capSideY / 2 + (ddmry14))) - ((dss / 7 * _drawScale))), CInt(dss / 7 * _drawScale * 2), CInt(dss / 7 * _drawScale * 2))
                        If iregs = 0 Then
                            Picture1.ForeColor = Color.Red
                            _linePen.Color = Color.Red
                            graf_.DrawString("D", drawFont1, System.Drawing.Brushes.Red, _drawScale * (_capSideX / 2 + (ddmrx14)) - dss * _drawScale - 10, (_canvasHeight - _drawScale * (_capSideY / 2 + (ddmry14)) - 5))
                            Picture1.ForeColor = Color.Lime
                            _linePen.Color = Color.Lime
                        End If
                    End If
771:

                End If

                ' The canvas image img_ is assigned to Picture1 again so the drawing shows.
                Picture1.Image = img_
            End If

            ' The copy p1 goes to kust.SchemePicture only with iregs > 0 and none of the other
            ' modes set; once assigned, ReleasePlanImage keeps it. The window is shown unless
            ' Timer18Index is 900 or b_kust is set; with 900 it is only refreshed.
            If iregs > 0 And _handlingSuspended = 0 And So1bFlag = False And iarm_sva = 0 And iarm = 0 And WrIndex = 0 Then
                kust.SchemePicture.Image = p1
                If Timer18Index <> 900 And b_kust = False Then
                    kust.Show()
                End If
                If Timer18Index = 900 Then kust.SchemePicture.Refresh()
            End If
            ' b_ms1_click stops after the drawing, before the punching checks.
            If b_ms1_click = True Then ReleasePlanImage(gr1, p1) : Exit Sub
            If bindxx = True Then Call setka1()
            ' sros19 is read again here for every base type, unlike the earlier read limited to
            ' types 0 and 5.
            sros19 = Mid(sros(PileGrid.Row, 93), 50, 1)
            If bindxx = True Then ReportBox.Text = ReportBox.Text & "Расчетная нагрузка на угловую сваю :" & Format(dysnp1, "0.00") & "т" & Chr(13) & Chr(10)

            ' Corner pile A (−X, −Y). A load of zero or less, including a quadrant without piles,
            ' skips this check.
            If dysnp1 <= 0 Then
                If bindxx = True Then
                    ReportBox.Text = ReportBox.Text + "Свая работает на выдергивание -" + Chr(13) + Chr(10)
                    ReportBox.Text = ReportBox.Text + "расчет на продавливание не производится." + Chr(13) + Chr(10)
                End If
                GoTo 495
            End If
            ' b01 runs from the cap's X edge to the pile's inner face; c01 from that face to the
            ' pedestal face, shifted by dxogx by the pile's side or widened by half column 127 for
            ' an X pair. Example: X = 3, pile at −1.1, size 0.3: b01 = 0.55; dxog = 0.6: c01 =
            ' 0.65.
            b01 = _capSideX / 2 - System.Math.Abs(ddmrx11) + (dss / 2)
            If bindxx = True Then ReportBox.Text = ReportBox.Text & "Значение b01=" & Format(b01, "0.000") & "м" & Chr(13) & Chr(10)
            If Val(sros19) = "0" Or Val(sros19) = "2" Then
                c01 = _capSideX / 2 - (dxog / 2) - (dxogx * System.Math.Sign(ddmrx11)) - b01
                c0001 = c01
            End If
            If Val(sros19) = "1" Or Val(sros19) = "3" Then
                c01 = _capSideX / 2 - (dxog / 2) - b01 - (Val(sros(PileGrid.Row, 127)) / 2000) + dxogx
                c0001 = c01
            End If
            If bindxx = True Then ReportBox.Text = ReportBox.Text & "Значение c01=" & Format(c01, "0.000") & "м" & Chr(13) & Chr(10)

            ' c01 ≤ 0 or h01 / c01 above 2.5 takes b1 = 1 and c01 = 0.4·h01; a ratio under 1 takes
            ' b1 = 0.6 and c01 = h01; otherwise oprbi maps the ratio through dbi. With c01 = 0 the
            ' ratio is not updated, but the first branch is taken anyway. Example: 1.1 / 0.65 =
            ' 1.69 goes to oprbi.
            If Not c01 = 0 Then b1 = dh01 / c01
            If c01 <= 0 Or b1 > 2.5 Then

                b1 = 1
                c01 = 0.4 * dh01
                If bindxx = True Then ReportBox.Text = ReportBox.Text & "Принимаем значение b1 (бетта)=" & Format(b1, "0.000") & Chr(13) & Chr(10)
                c01 = 0.4 * dh01
                If bindxx = True Then ReportBox.Text = ReportBox.Text & "Принимаем значение c01 равным 0.4 h01=" & Format(c01, "0.000") & "м" & Chr(13) & Chr(10)
            Else
                If b1 < 1 Then
                    b1 = 0.6
                    c01 = dh01
                    If bindxx = True Then ReportBox.Text = ReportBox.Text & "Принимаем значение b1 (бетта)=" & Format(b1, "0.000") & Chr(13) & Chr(10)
                    c01 = dh01
                    If bindxx = True Then ReportBox.Text = ReportBox.Text & "Принимаем значение c01 равным h01=" & Format(c01, "0.000") & "м" & Chr(13) & Chr(10)

                Else
                    If bindxx = True Then ReportBox.Text = ReportBox.Text & "Отношение h01/c01=" & Format(dh01 / c01, "0.000") & Chr(13) & Chr(10)
                    dbi = b1

                    Call oprbi()
                    b1 = dbi

                    If bindxx = True Then ReportBox.Text = ReportBox.Text & "Значение b1 (бетта)=" & Format(b1, "0.000") & Chr(13) & Chr(10)
                End If

            End If
5645:
            ' b02 and c02 repeat the measure in Y; c0001 and c0002 keep the gaps before any
            ' replacement.
            b02 = _capSideY / 2 - System.Math.Abs(ddmry11) + (dss / 2)
            If bindxx = True Then ReportBox.Text = ReportBox.Text & "Значение b02=" & Format(b02, "0.000") & "м" & Chr(13) & Chr(10)
            If Val(sros19) = "0" Or Val(sros19) = "1" Then
                c02 = _capSideY / 2 - (dyog / 2) - (dyogy * System.Math.Sign(ddmry11)) - b02
                c0002 = c02
            End If
            If Val(sros19) = "2" Or Val(sros19) = "3" Then
                c02 = _capSideY / 2 - (dyog / 2) - b02 - (Val(sros(PileGrid.Row, 128)) / 2000) + dyogy
                c0002 = c02
            End If
            If bindxx = True Then ReportBox.Text = ReportBox.Text & "Значение c02=" & Format(c02, "0.000") & "м" & Chr(13) & Chr(10)

            ' When both raw gaps are −0.05 or less the pile reaches under the pedestal or wall on
            ' both sides, and no punching check is made.
            If c0001 <= -0.049999 And c0002 <= -0.0499999 Then
                If bindxx = True Then
                    If regb <= 0 Or regb = 5 Then
                        ReportBox.Text = ReportBox.Text + "Свая по двум сторонам заходит за подколонник" + Chr(13) + Chr(10)
                    End If
                    If regb > 0 And regb < 5 Then
                        ReportBox.Text = ReportBox.Text + "Свая по двум сторонам заходит за вертикальную стену" + Chr(13) + Chr(10)
                    End If
                    ReportBox.Text = ReportBox.Text + "более чем на 50мм (включительно) -" + Chr(13) + Chr(10)
                    ReportBox.Text = ReportBox.Text + "расчет на продавливание не производится." + Chr(13) + Chr(10)
                End If
                GoTo 495
            End If

            If Not c02 = 0 Then b2 = dh01 / c02
            If c02 <= 0 Or b2 > 2.5 Then

                b2 = 1
                c02 = 0.4 * dh01

                If bindxx = True Then ReportBox.Text = ReportBox.Text & "Принимаем значение b2 (бетта)=" & Format(b2, "0.000") & Chr(13) & Chr(10)
                c02 = 0.4 * dh01
                If bindxx = True Then ReportBox.Text = ReportBox.Text & "Принимаем значение c02 равным 0.4 h01=" & Format(c02, "0.000") & "м" & Chr(13) & Chr(10)

            Else
                If b2 < 1 Then
                    b2 = 0.6
                    c02 = dh01

                    If bindxx = True Then ReportBox.Text = ReportBox.Text & "Принимаем значение b2 (бетта)=" & Format(b2, "0.000") & Chr(13) & Chr(10)
                    c02 = dh01
                    If bindxx = True Then ReportBox.Text = ReportBox.Text & "Принимаем значение c02 равным h01=" & Format(c02, "0.000") & "м" & Chr(13) & Chr(10)

                Else
                    If bindxx = True Then ReportBox.Text = ReportBox.Text & "Отношение h01/c02=" & Format(dh01 / c02, "0.000") & Chr(13) & Chr(10)
                    dbi = b2

                    Call oprbi()
                    b2 = dbi

                    If bindxx = True Then ReportBox.Text = ReportBox.Text & "Значение b2 (бетта)=" & Format(b2, "0.000") & Chr(13) & Chr(10)
                End If
            End If

56451:
            ' Capacity Rbt × h01 × (b1·(b02 + c02/2) + b2·(b01 + c01/2)). Example: Rbt = 105, h01
            ' = 1.1, b1 = b2 = 1, b01 = b02 = 0.55, c01 = c02 = 0.44 gives 177.87. The ratio load
            ' / capacity raises nkipps, which keeps the highest ratio and is not reset here.
            Rb2up = Val(Text2(25).Text) * dh01 * ((b1 * (b02 + (c02 / 2))) + (b2 * (b01 + (c01 / 2))))
            If bindxx = True Then ReportBox.Text = ReportBox.Text & "Бетон несет =" & Format(Rb2up, "0.000") & "т" & Chr(13) & Chr(10)
            If Not Rb2up = 0 Then
                Rb2up1 = dysnp1 / Rb2up
                If Rb2up1 > nkipps Then nkipps = Rb2up1
            End If
            If bindxx = True Then ReportBox.Text = ReportBox.Text & "Коэфф. использования = " & Format(Rb2up1, "0.000") & Chr(13) & Chr(10)
            ' A capacity above the load passes; otherwise the report turns red and names the load
            ' set.
            If Rb2up > dysnp1 Then GoTo 495

            ReportBox.BackColor = Color.Red
            ReportBox.Text = ReportBox.Text & "Не обеспечена прочность бетона на продавливание угловой сваей на нагрузку " & Str(Combo10.SelectedIndex) & Chr(13) & Chr(10)
495:

            ' Corner pile B (+X, −Y) repeats the check with its own offsets; with an X pair c01
            ' subtracts dxogx, where A adds it.
            sros19 = Mid(sros(PileGrid.Row, 93), 50, 1)
            If bindxx = True Then ReportBox.Text = ReportBox.Text & "---------------------------------------" + Chr(13) + Chr(10)
            If bindxx = True Then ReportBox.Text = ReportBox.Text + "Проверка на продавливание (свая B):" + Chr(13) + Chr(10)
            If bindxx = True Then ReportBox.Text = ReportBox.Text & "Расчетная нагрузка на угловую сваю :" & Format(dsnp2, "0.00") & "т" & Chr(13) & Chr(10)

            If dsnp2 <= 0 Then
                If bindxx = True Then
                    ReportBox.Text = ReportBox.Text + "Свая работает на выдергивание -" + Chr(13) + Chr(10)
                    ReportBox.Text = ReportBox.Text + "расчет на продавливание не производится." + Chr(13) + Chr(10)
                End If

                GoTo 4956
            End If
            b01 = _capSideX / 2 - System.Math.Abs(ddmrx12) + (dss / 2)

            If bindxx = True Then ReportBox.Text = ReportBox.Text & "Значение b01=" & Format(b01, "0.000") & "м" & Chr(13) & Chr(10)
            If Val(sros19) = "0" Or Val(sros19) = "2" Then
                c01 = _capSideX / 2 - (dxog / 2) - (dxogx * System.Math.Sign(ddmrx12)) - b01
                c0001 = c01
            End If
            If Val(sros19) = "1" Or Val(sros19) = "3" Then
                c01 = _capSideX / 2 - (dxog / 2) - b01 - (Val(sros(PileGrid.Row, 127)) / 2000) - dxogx
                c0001 = c01
            End If
            If bindxx = True Then ReportBox.Text = ReportBox.Text & "Значение c01=" & Format(c01, "0.000") & "м" & Chr(13) & Chr(10)

            If Not c01 = 0 Then b1 = dh01 / c01
            If c01 <= 0 Or b1 > 2.5 Then

                b1 = 1
                c01 = 0.4 * dh01
                If bindxx = True Then ReportBox.Text = ReportBox.Text & "Принимаем значение b1 (бетта)=" & Format(b1, "0.000") & Chr(13) & Chr(10)
                c01 = 0.4 * dh01
                If bindxx = True Then ReportBox.Text = ReportBox.Text & "Принимаем значение c01 равным 0.4 h01=" & Format(c01, "0.000") & "м" & Chr(13) & Chr(10)
            Else
                If b1 < 1 Then
                    b1 = 0.6
                    c01 = dh01
                    If bindxx = True Then ReportBox.Text = ReportBox.Text & "Принимаем значение b1 (бетта)=" & Format(b1, "0.000") & Chr(13) & Chr(10)
                    c01 = dh01
                    If bindxx = True Then ReportBox.Text = ReportBox.Text & "Принимаем значение c01 равным h01=" & Format(c01, "0.000") & "м" & Chr(13) & Chr(10)

                Else
                    If bindxx = True Then ReportBox.Text = ReportBox.Text & "Отношение h01/c01=" & Format(dh01 / c01, "0.000") & Chr(13) & Chr(10)
                    dbi = b1

                    Call oprbi()
                    b1 = dbi

                    If bindxx = True Then ReportBox.Text = ReportBox.Text & "Значение b1 (бетта)=" & Format(b1, "0.000") & Chr(13) & Chr(10)
                End If

            End If
3645:
            b02 = _capSideY / 2 - System.Math.Abs(ddmry12) + (dss / 2)
            If bindxx = True Then ReportBox.Text = ReportBox.Text & "Значение b02=" & Format(b02, "0.000") & "м" & Chr(13) & Chr(10)
            If Val(sros19) = "0" Or Val(sros19) = "1" Then
                c02 = _capSideY / 2 - (dyog / 2) - (dyogy * System.Math.Sign(ddmry12)) - b02
                c0002 = c02
            End If
            If Val(sros19) = "2" Or Val(sros19) = "3" Then
                c02 = _capSideY / 2 - (dyog / 2) - b02 - (Val(sros(PileGrid.Row, 128)) / 2000) + dyogy
                c0002 = c02
            End If

            If bindxx = True Then ReportBox.Text = ReportBox.Text & "Значение c02=" & Format(c02, "0.000") & "м" & Chr(13) & Chr(10)

            If c0001 <= -0.0499999 And c0002 <= -0.0499999 Then

                If bindxx = True Then
                    If regb <= 0 Or regb = 5 Then
                        ReportBox.Text = ReportBox.Text + "Свая по двум сторонам заходит за подколонник" + Chr(13) + Chr(10)
                    End If
                    If regb > 0 And regb < 5 Then
                        ReportBox.Text = ReportBox.Text + "Свая по двум сторонам заходит за вертикальную стену" + Chr(13) + Chr(10)
                    End If
                    ReportBox.Text = ReportBox.Text + "более чем на 50мм (включительно) -" + Chr(13) + Chr(10)
                    ReportBox.Text = ReportBox.Text + "расчет на продавливание не производится." + Chr(13) + Chr(10)
                End If

                GoTo 4956
            End If

            If Not c02 = 0 Then b2 = dh01 / c02
            If c02 <= 0 Or b2 > 2.5 Then

                b2 = 1
                c02 = 0.4 * dh01
                If bindxx = True Then ReportBox.Text = ReportBox.Text & "Принимаем значение b2 (бетта)=" & Format(b2, "0.000") & Chr(13) & Chr(10)
                c02 = 0.4 * dh01
                If bindxx = True Then ReportBox.Text = ReportBox.Text & "Принимаем значение c02 равным 0.4 h01=" & Format(c02, "0.000") & "м" & Chr(13) & Chr(10)
            Else
                If b2 < 1 Then
                    b2 = 0.6
                    c02 = dh01
                    If bindxx = True Then ReportBox.Text = ReportBox.Text & "Принимаем значение b2 (бетта)=" & Format(b2, "0.000") & Chr(13) & Chr(10)
                    c02 = dh01
                    If bindxx = True Then ReportBox.Text = ReportBox.Text & "Принимаем значение c02 равным h01=" & Format(c02, "0.000") & "м" & Chr(13) & Chr(10)

                Else
                    If bindxx = True Then ReportBox.Text = ReportBox.Text & "Отношение h01/c02=" & Format(dh01 / c02, "0.000") & Chr(13) & Chr(10)
                    dbi = b2

                    Call oprbi()
                    b2 = dbi

                    If bindxx = True Then ReportBox.Text = ReportBox.Text & "Значение b2 (бетта)=" & Format(b2, "0.000") & Chr(13) & Chr(10)
                End If
            End If

36451:
            Rb2up = Val(Text2(25).Text) * dh01 * ((b1 * (b02 + (c02 / 2))) + (b2 * (b01 + (c01 / 2))))
            If bindxx = True Then ReportBox.Text = ReportBox.Text & "Бетон несет =" & Format(Rb2up, "0.000") & "т" & Chr(13) & Chr(10)
            If Not Rb2up = 0 Then
                Rb2up1 = dsnp2 / Rb2up
                If Rb2up1 > nkipps Then nkipps = Rb2up1
            End If
            If bindxx = True Then ReportBox.Text = ReportBox.Text & "Коэфф. использования = " & Format(Rb2up1, "0.000") & Chr(13) & Chr(10)
            If Rb2up > dsnp2 Then GoTo 4956
            ReportBox.BackColor = Color.Red
            ReportBox.Text = ReportBox.Text & "Не обеспечена прочность бетона на продавливание угловой сваей на нагрузку " & Str(Combo10.SelectedIndex) & Chr(13) & Chr(10)

4956:
            ' Corner pile C (−X, +Y); with an X pair c01 adds dxogx as for A, and with a Y pair
            ' c02 subtracts dyogy.
            sros19 = Mid(sros(PileGrid.Row, 93), 50, 1)
            If bindxx = True Then ReportBox.Text = ReportBox.Text & "---------------------------------------" + Chr(13) + Chr(10)
            If bindxx = True Then ReportBox.Text = ReportBox.Text + "Проверка на продавливание (свая C):" + Chr(13) + Chr(10)
            If bindxx = True Then ReportBox.Text = ReportBox.Text & "Расчетная нагрузка на угловую сваю :" & Format(dslp2, "0.00") & "т" & Chr(13) & Chr(10)


            If dslp2 <= 0 Then
                If bindxx = True Then
                    ReportBox.Text = ReportBox.Text + "Свая работает на выдергивание -" + Chr(13) + Chr(10)
                    ReportBox.Text = ReportBox.Text + "расчет на продавливание не производится." + Chr(13) + Chr(10)
                End If

                GoTo 4953
            End If
            b01 = _capSideX / 2 - System.Math.Abs(ddmrx13) + (dss / 2)

            If bindxx = True Then ReportBox.Text = ReportBox.Text & "Значение b01=" & Format(b01, "0.000") & "м" & Chr(13) & Chr(10)
            If Val(sros19) = "0" Or Val(sros19) = "2" Then
                c01 = _capSideX / 2 - (dxog / 2) - (dxogx * System.Math.Sign(ddmrx13)) - b01
                c0001 = c01
            End If
            If Val(sros19) = "1" Or Val(sros19) = "3" Then
                c01 = _capSideX / 2 - (dxog / 2) - b01 - (Val(sros(PileGrid.Row, 127)) / 2000) + dxogx
                c0001 = c01
            End If
            If bindxx = True Then ReportBox.Text = ReportBox.Text & "Значение c01=" & Format(c01, "0.000") & "м" & Chr(13) & Chr(10)

            If Not c01 = 0 Then b1 = dh01 / c01
            If c01 <= 0 Or b1 > 2.5 Then

                b1 = 1
                c01 = 0.4 * dh01

                If bindxx = True Then ReportBox.Text = ReportBox.Text & "Принимаем значение b1 (бетта)=" & Format(b1, "0.000") & Chr(13) & Chr(10)
                c01 = 0.4 * dh01
                If bindxx = True Then ReportBox.Text = ReportBox.Text & "Принимаем значение c01 равным 0.4 h01=" & Format(c01, "0.000") & "м" & Chr(13) & Chr(10)
            Else
                If b1 < 1 Then
                    b1 = 0.6
                    c01 = dh01
                    If bindxx = True Then ReportBox.Text = ReportBox.Text & "Принимаем значение b1 (бетта)=" & Format(b1, "0.000") & Chr(13) & Chr(10)
                    c01 = dh01
                    If bindxx = True Then ReportBox.Text = ReportBox.Text & "Принимаем значение c01 равным h01=" & Format(c01, "0.000") & "м" & Chr(13) & Chr(10)

                Else
                    If bindxx = True Then ReportBox.Text = ReportBox.Text & "Отношение h01/c01=" & Format(dh01 / c01, "0.000") & Chr(13) & Chr(10)
                    dbi = b1

                    Call oprbi()
                    b1 = dbi

                    If bindxx = True Then ReportBox.Text = ReportBox.Text & "Значение b1 (бетта)=" & Format(b1, "0.000") & Chr(13) & Chr(10)
                End If

            End If
3643:
            b02 = _capSideY / 2 - System.Math.Abs(ddmry13) + (dss / 2)
            If bindxx = True Then ReportBox.Text = ReportBox.Text & "Значение b02=" & Format(b02, "0.000") & "м" & Chr(13) & Chr(10)
            If Val(sros19) = "0" Or Val(sros19) = "1" Then
                c02 = _capSideY / 2 - (dyog / 2) - (dyogy * System.Math.Sign(ddmry13)) - b02
                c0002 = c02
            End If
            If Val(sros19) = "2" Or Val(sros19) = "3" Then
                c02 = _capSideY / 2 - (dyog / 2) - b02 - (Val(sros(PileGrid.Row, 128)) / 2000) - dyogy
                c0002 = c02
            End If
            If bindxx = True Then ReportBox.Text = ReportBox.Text & "Значение c02=" & Format(c02, "0.000") & "м" & Chr(13) & Chr(10)

            If c0001 <= -0.0499999 And c0002 <= -0.0499999 Then

                If bindxx = True Then
                    If regb <= 0 Or regb = 5 Then
                        ReportBox.Text = ReportBox.Text + "Свая по двум сторонам заходит за подколонник" + Chr(13) + Chr(10)
                    End If
                    If regb > 0 And regb < 5 Then
                        ReportBox.Text = ReportBox.Text + "Свая по двум сторонам заходит за вертикальную стену" + Chr(13) + Chr(10)
                    End If
                    ReportBox.Text = ReportBox.Text + "более чем на 50мм (включительно) -" + Chr(13) + Chr(10)
                    ReportBox.Text = ReportBox.Text + "расчет на продавливание не производится." + Chr(13) + Chr(10)
                End If
                GoTo 4953
            End If
            If Not c02 = 0 Then b2 = dh01 / c02

            If c02 <= 0 Or b2 > 2.5 Then

                b2 = 1
                c02 = 0.4 * dh01
                If bindxx = True Then ReportBox.Text = ReportBox.Text & "Принимаем значение b2 (бетта)=" & Format(b2, "0.000") & Chr(13) & Chr(10)
                c02 = 0.4 * dh01
                If bindxx = True Then ReportBox.Text = ReportBox.Text & "Принимаем значение c02 равным 0.4 h01=" & Format(c02, "0.000") & "м" & Chr(13) & Chr(10)
            Else
                If b2 < 1 Then
                    b2 = 0.6
                    c02 = dh01
                    If bindxx = True Then ReportBox.Text = ReportBox.Text & "Принимаем значение b2 (бетта)=" & Format(b2, "0.000") & Chr(13) & Chr(10)
                    c02 = dh01
                    If bindxx = True Then ReportBox.Text = ReportBox.Text & "Принимаем значение c02 равным h01=" & Format(c02, "0.000") & "м" & Chr(13) & Chr(10)

                Else
                    If bindxx = True Then ReportBox.Text = ReportBox.Text & "Отношение h01/c02=" & Format(dh01 / c02, "0.000") & Chr(13) & Chr(10)
                    dbi = b2

                    Call oprbi()
                    b2 = dbi

                    If bindxx = True Then ReportBox.Text = ReportBox.Text & "Значение b2 (бетта)=" & Format(b2, "0.000") & Chr(13) & Chr(10)
                End If
            End If

36453:
            Rb2up = Val(Text2(25).Text) * dh01 * ((b1 * (b02 + (c02 / 2))) + (b2 * (b01 + (c01 / 2))))
            If bindxx = True Then ReportBox.Text = ReportBox.Text & "Бетон несет =" & Format(Rb2up, "0.000") & "т" & Chr(13) & Chr(10)
            If Not Rb2up = 0 Then
                Rb2up1 = dslp2 / Rb2up
                If Rb2up1 > nkipps Then nkipps = Rb2up1
            End If
            If bindxx = True Then ReportBox.Text = ReportBox.Text & "Коэфф. использования = " & Format(Rb2up1, "0.000") & Chr(13) & Chr(10)
            If Rb2up > dslp2 Then
                GoTo 4953
            End If
            ReportBox.BackColor = Color.Red
            ReportBox.Text = ReportBox.Text & "Не обеспечена прочность бетона на продавливание угловой сваей на нагрузку " & Str(Combo10.SelectedIndex) & Chr(13) & Chr(10)
4953:
            ' Corner pile D (+X, +Y); with a pair both c01 and c02 subtract the shifts dxogx and
            ' dyogy.
            sros19 = Mid(sros(PileGrid.Row, 93), 50, 1)
            If bindxx = True Then ReportBox.Text = ReportBox.Text & "---------------------------------------" + Chr(13) + Chr(10)
            If bindxx = True Then ReportBox.Text = ReportBox.Text + "Проверка на продавливание (свая D):" + Chr(13) + Chr(10)
            If bindxx = True Then ReportBox.Text = ReportBox.Text & "Расчетная нагрузка на угловую сваю :" & Format(dspp2, "0.00") & "т" & Chr(13) & Chr(10)

            If dspp2 <= 0 Then
                If bindxx = True Then
                    ReportBox.Text = ReportBox.Text + "Свая работает на выдергивание -" + Chr(13) + Chr(10)
                    ReportBox.Text = ReportBox.Text + "расчет на продавливание не производится." + Chr(13) + Chr(10)
                End If

                GoTo 49533
            End If
            b01 = _capSideX / 2 - System.Math.Abs(ddmrx14) + (dss / 2)

            If bindxx = True Then ReportBox.Text = ReportBox.Text & "Значение b01=" & Format(b01, "0.000") & "м" & Chr(13) & Chr(10)
            If Val(sros19) = "0" Or Val(sros19) = "2" Then
                c01 = _capSideX / 2 - (dxog / 2) - (dxogx * System.Math.Sign(ddmrx14)) - b01
                c0001 = c01
            End If
            If Val(sros19) = "1" Or Val(sros19) = "3" Then
                c01 = _capSideX / 2 - (dxog / 2) - b01 - (Val(sros(PileGrid.Row, 127)) / 2000) - dxogx
                c0001 = c01
            End If
            If bindxx = True Then ReportBox.Text = ReportBox.Text & "Значение c01=" & Format(c01, "0.000") & "м" & Chr(13) & Chr(10)

            If Not c01 = 0 Then b1 = dh01 / c01
            If c01 <= 0 Or b1 > 2.5 Then
                b1 = 1
                c01 = 0.4 * dh01
                If bindxx = True Then ReportBox.Text = ReportBox.Text & "Принимаем значение b1 (бетта)=" & Format(b1, "0.000") & Chr(13) & Chr(10)
                c01 = 0.4 * dh01
                If bindxx = True Then ReportBox.Text = ReportBox.Text & "Принимаем значение c01 равным 0.4 h01=" & Format(c01, "0.000") & "м" & Chr(13) & Chr(10)
            Else
                If b1 < 1 Then
                    b1 = 0.6
                    c01 = dh01
                    If bindxx = True Then ReportBox.Text = ReportBox.Text & "Принимаем значение b1 (бетта)=" & Format(b1, "0.000") & Chr(13) & Chr(10)
                    c01 = dh01
                    If bindxx = True Then ReportBox.Text = ReportBox.Text & "Принимаем значение c01 равным h01=" & Format(c01, "0.000") & "м" & Chr(13) & Chr(10)

                Else
                    If bindxx = True Then ReportBox.Text = ReportBox.Text & "Отношение h01/c01=" & Format(dh01 / c01, "0.000") & Chr(13) & Chr(10)
                    dbi = b1

                    Call oprbi()
                    b1 = dbi

                    If bindxx = True Then ReportBox.Text = ReportBox.Text & "Значение b1 (бетта)=" & Format(b1, "0.000") & Chr(13) & Chr(10)
                End If

            End If
3633:
            b02 = _capSideY / 2 - System.Math.Abs(ddmry14) + (dss / 2)
            If bindxx = True Then ReportBox.Text = ReportBox.Text & "Значение b02=" & Format(b02, "0.000") & "м" & Chr(13) & Chr(10)
            If Val(sros19) = "0" Or Val(sros19) = "1" Then
                c02 = _capSideY / 2 - (dyog / 2) - (dyogy * System.Math.Sign(ddmry14)) - b02
                c0002 = c02
            End If
            If Val(sros19) = "2" Or Val(sros19) = "3" Then
                c02 = _capSideY / 2 - (dyog / 2) - b02 - (Val(sros(PileGrid.Row, 128)) / 2000) - dyogy
                c0002 = c02
            End If
            If bindxx = True Then ReportBox.Text = ReportBox.Text & "Значение c02=" & Format(c02, "0.000") & "м" & Chr(13) & Chr(10)

            If c0001 <= -0.0499999 And c0002 <= -0.04999995 Then
                If bindxx = True Then
                    If regb <= 0 Or regb = 5 Then
                        ReportBox.Text = ReportBox.Text + "Свая по двум сторонам заходит за подколонник" + Chr(13) + Chr(10)
                    End If
                    If regb > 0 And regb < 5 Then
                        ReportBox.Text = ReportBox.Text + "Свая по двум сторонам заходит за вертикальную стену" + Chr(13) + Chr(10)
                    End If
                    ReportBox.Text = ReportBox.Text + "более чем на 50мм (включительно) -" + Chr(13) + Chr(10)
                    ReportBox.Text = ReportBox.Text + "расчет на продавливание не производится." + Chr(13) + Chr(10)
                End If
                GoTo 49533
            End If
            If Not c02 = 0 Then b2 = dh01 / c02

            If c02 <= 0 Or b2 > 2.5 Then

                b2 = 1
                c02 = 0.4 * dh01
                If bindxx = True Then ReportBox.Text = ReportBox.Text & "Принимаем значение b2 (бетта)=" & Format(b2, "0.000") & Chr(13) & Chr(10)
                c02 = 0.4 * dh01
                If bindxx = True Then ReportBox.Text = ReportBox.Text & "Принимаем значение c02 равным 0.4 h01=" & Format(c02, "0.000") & "м" & Chr(13) & Chr(10)
            Else
                If b2 < 1 Then
                    b2 = 0.6
                    c02 = dh01
                    If bindxx = True Then ReportBox.Text = ReportBox.Text & "Принимаем значение b2 (бетта)=" & Format(b2, "0.000") & Chr(13) & Chr(10)
                    c02 = dh01
                    If bindxx = True Then ReportBox.Text = ReportBox.Text & "Принимаем значение c02 равным h01=" & Format(c02, "0.000") & "м" & Chr(13) & Chr(10)

                Else
                    If bindxx = True Then ReportBox.Text = ReportBox.Text & "Отношение h01/c02=" & Format(dh01 / c02, "0.000") & Chr(13) & Chr(10)
                    dbi = b2

                    Call oprbi()
                    b2 = dbi

                    If bindxx = True Then ReportBox.Text = ReportBox.Text & "Значение b2 (бетта)=" & Format(b2, "0.000") & Chr(13) & Chr(10)
                End If
            End If

36433:
            Rb2up = Val(Text2(25).Text) * dh01 * ((b1 * (b02 + (c02 / 2))) + (b2 * (b01 + (c01 / 2))))
            If bindxx = True Then ReportBox.Text = ReportBox.Text & "Бетон несет =" & Format(Rb2up, "0.000") & "т" & Chr(13) & Chr(10)
            If Not Rb2up = 0 Then
                Rb2up1 = dspp2 / Rb2up
                If Rb2up1 > nkipps Then nkipps = Rb2up1
            End If
            If bindxx = True Then ReportBox.Text = ReportBox.Text & "Коэфф. использования = " & Format(Rb2up1, "0.000") & Chr(13) & Chr(10)
            If Rb2up > dspp2 Then
                GoTo 49533
            End If
            ReportBox.BackColor = Color.Red
            ReportBox.Text = ReportBox.Text & "Не обеспечена прочность бетона на продавливание угловой сваей на нагрузку " & Str(Combo10.SelectedIndex) & Chr(13) & Chr(10)

49533:
            ' When the report is red and nkipps is above 1, the method stops before setka2 and
            ' cosven.
            If nkipps > 1 And ReportBox.BackColor = Color.Red Then ReleasePlanImage(gr1, p1) : Exit Sub
            Call setka2()
            ' dss is set back from field 3 after setka2 and before cosven, undoing the bored-pile
            ' scaling.
            dss = Val(Text2(3).Text)
            Call cosven()
        End If

56785:
        ' Common exit: the canvas image is assigned again and the plan copy released.
        If b_contr_rasch_plita = False Then Picture1.Image = img_
        ReleasePlanImage(gr1, p1)
        Exit Sub

835:
        ' Runtime errors raised while On Error GoTo 835 is in force end here: the message shows
        ' Err.Description, ierror is set so later calls return at once, and the plan copy is
        ' released.
        MsgBox("Ошибка вычислений. " + Err.Description, MsgBoxStyle.Critical, "Ошибка вычислений")
        ierror = 1
        ReleasePlanImage(gr1, p1)

    End Sub

    ''' <summary>
    ''' Disposes the Graphics used for the plan copy, and the bitmap as well unless
    ''' kust.SchemePicture now shows it; a control that still shows an image needs it for painting.
    ''' </summary>
    Private Sub ReleasePlanImage(ByVal gr As Graphics, ByVal bmp As Bitmap)
        gr.Dispose()
        If kust.SchemePicture.Image IsNot bmp Then bmp.Dispose()
    End Sub
End Class
