' Drives a pile-capacity calculation from the main form and adds a few helpers around it. nesush
' runs PileCapacityForm once per axis, X and then Y. Each pass feeds it that axis's forces and
' moments, waits on its timer for results, and folds the smaller capacities and larger forces into
' shared fields. It finishes by calling koef_nesush, which picks reliability coefficients from the
' pile count and menu settings. locking and unlocking disable and re-enable the form's frames and
' menus around a calculation, setka3 appends a pile position to the srosk table, and graf1 pastes
' a picture into Rb3 next to a marker phrase.
Option Strict Off
Option Explicit On

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub graf1()
        ' Any error, including a clipboard failure, jumps to the empty handler, so the method
        ' simply returns.
        On Error GoTo lf3
        If (os.Check13.CheckState = 1) And (Check1.CheckState = 1) Then
            Dim j1 As Integer
            Dim iddd As Integer
            ' InStr is 1-based and returns 0 when the phrase is absent, so nothing is pasted
            ' unless the marker exists in Rb3.
            j1 = InStr(1, Rb3.Text, "Здание с подвалом")
            If j1 <> 0 Then
                My.Computer.Clipboard.SetImage(os.Image5(1).Image)
                k_bufer = 0
                ' The clipboard may not report the image right after SetImage, so the loop retries
                ' up to three times and calls bufer on the third failed attempt.
                Do While k_bufer < 3 And Not My.Computer.Clipboard.ContainsImage()
                    My.Computer.Clipboard.SetImage(os.Image5(1).Image)
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then bufer()
                Loop
                If j1 > 0 Then
                    ' SelectionStart is 0-based, so the 17-character phrase found at 1-based index
                    ' j1 ends at j1+16; adding 18 places the caret two characters past it.
                    Rb3.SelectionStart = j1 + 18
                    Rb3.SelectionLength = 0
                End If

                If j1 > 0 Then
                    iddd = Rb3.Handle.ToInt32
                    ' &H302 is the Windows WM_PASTE message, so the rich text box pastes the
                    ' clipboard image at the caret set above.
                    SendMessage(iddd, &H302, 0, 0)
                End If
                My.Computer.Clipboard.Clear()
            End If
        End If
        Exit Sub
lf3:
    End Sub

    ''' <summary>
    ''' Disables the input frames and menus while a calculation runs and leaves the stop item as the
    ''' active command; unlocking undoes this.
    ''' </summary>
    Private Sub locking()

        Frame2.Enabled = False
        Frame3.Enabled = False
        Frame13.Enabled = False
        file_.Enabled = False
        PsMenuItem.Enabled = False
        OstMenuItem.Enabled = False
        DopMenuItem.Enabled = False
        m_svai.Enabled = False
        HkhjdMenuItem.Enabled = False
        SkvvaaMenuItem.Enabled = False
        erfeh1.Enabled = False
        shema.Enabled = False
        m_podbor.Enabled = False
        FgbrMenuItem.Enabled = False
        KeyMenuItem.Enabled = False
        StopCalculationItem.Visible = True
        StopCalculationItem.Enabled = True
        StopCalculationItem.Text = "ОСТАНОВИТЬ РАСЧЕТ !"
    End Sub

    ''' <summary>
    ''' Reverses locking. It also enables Frame1, which locking does not touch, and it hides the
    ''' stop item without disabling it.
    ''' </summary>
    Private Sub unlocking()

        Frame1.Enabled = True
        Frame2.Enabled = True
        Frame3.Enabled = True
        Frame13.Enabled = True
        file_.Enabled = True
        PsMenuItem.Enabled = True
        OstMenuItem.Enabled = True
        DopMenuItem.Enabled = True
        m_svai.Enabled = True
        HkhjdMenuItem.Enabled = True
        SkvvaaMenuItem.Enabled = True
        erfeh1.Enabled = True
        shema.Enabled = True
        m_podbor.Enabled = True
        FgbrMenuItem.Enabled = True
        KeyMenuItem.Enabled = True
        StopCalculationItem.Visible = False
    End Sub

    ''' <summary>
    ''' Appends the current pile position (d1_1, d2_2) to row j of srosk. Column 1 holds the point
    ''' count, and point k takes columns 2k and 2k+1, while isrosk_1 carries the next k between
    ''' calls.
    ''' </summary>
    Private Sub setka3()
        Dim st As String
        Dim kol65 As Short
        Dim x, y As Single
        Dim j As Short
        j = PileGrid.Row
        ' An empty PileGrid or a selection on row 0 falls back to row 1.
        If PileGrid.Rows = 1 Or j < 1 Then j = 1
        x = d1_1
        y = d2_2
        kol65 = isrosk_1
        ' Only acts when dsys55 is 5; otherwise the table and the counter stay unchanged.
        If dsys55 <> 5 Then Exit Sub
        If (Grid1.Visible = False) And bgrid = False Then
            srosk(j, 1) = CStr(kol65)
            ' Coordinates are shifted by half the cap side and always written with a dot
            ' separator. For example, x = 3.25 and _capSideX = 0.5 give "3.0".
            st = Replace(Format(x - _capSideX / 2, "0.0##"), ",", ".")
            srosk(j, kol65 * 2) = st
            st = Replace(Format(y - _capSideY / 2, "0.0##"), ",", ".")
            srosk(j, kol65 * 2 + 1) = st
            kol65 = kol65 + 1
        End If

        ' With Grid1 shown, only indexes up to Grid1.Rows-1 are accepted, and the count is set to
        ' Grid1.Rows-1 rather than to kol65.
        If (Grid1.Visible = True) And bgrid = False And kol65 <= Grid1.Rows - 1 Then
            irsv = Grid1.Row
            srosk(j, 1) = Grid1.Rows - 1
            irsv1 = Grid1.Col
            ' Grid1's current cell is moved to row kol65 to read it, so the user's selection is
            ' saved in irsv/irsv1 first and restored below.
            Grid1.Row = kol65

            st = Replace(Format(x - _capSideX / 2, "0.0##"), ",", ".")
            srosk(j, kol65 * 2) = st
            Grid1.Col = 0
            ' A cell holding just "-" appends a minus to the computed coordinate text, and any
            ' other cell text replaces it outright; for example, "3.0" with a "-" cell becomes
            ' "3.0-".
            If Grid1.Text = "-" Then
                srosk(j, Grid1.Row * 2) = srosk(j, Grid1.Row * 2) + Grid1.Text
            Else
                srosk(j, Grid1.Row * 2) = Grid1.Text
            End If
            st = Replace(Format(y - _capSideY / 2, "0.0##"), ",", ".")
            srosk(j, kol65 * 2 + 1) = st
            Grid1.Col = 1
            If Grid1.Text = "-" Then
                srosk(j, Grid1.Row * 2 + 1) = srosk(j, Grid1.Row * 2 + 1) + Grid1.Text
            Else
                srosk(j, Grid1.Row * 2 + 1) = Grid1.Text
            End If
            kol65 = kol65 + 1
            Grid1.Row = irsv
            Grid1.Col = irsv1
        End If
        isrosk_1 = kol65
    End Sub

    Private Sub nesush()

        ' Results are reset before the two passes, but info6 is not, so a code left by an earlier
        ' run blocks the info6 rules below.
        sfd = ""
        sfdu = ""
        nqmax_sv = 0
        nmmax_sv = 0
        info = 0
        info7 = 0
        Dim n As Short
        Dim nqmax, nmmax, nqmaxeq, nmmaxeq As Single
        nqmax = 0
        nmmax = 0
        nqmaxeq = 0
        nmmaxeq = 0
        _pileMomentX = 0
        _pileMomentY = 0
        If Grid1.Visible Then
            bpole_public = True
        Else
            bpole_public = False
        End If
        b_rqn_text2_change = True
        FdIndex = 1
        Dim lsv, lsvy, qtrosv, lschet As Single
        Do
            PileCapacityForm.Text2(1).Text = ""
            PileCapacityForm.Text2(0).Text = ""
            PileCapacityForm.Text2(6).Text = ""
            PileCapacityForm.Text2(7).Text = ""
            Timer1Index = 0
            irasfd = 1
            ' Command4_Click runs with irasfd = 1 at the start of each pass, before the per-axis
            ' inputs are written.
            Call Command4_Click(Command4, New System.EventArgs())
            If Check1.CheckState = 0 Then
                irasfd = 1
                Form3.PlaneMyTyItem.Enabled = False
            Else
                irasfd = 0
                Form3.PlaneMyTyItem.Enabled = True
            End If

            ' An ssesm of "6" selects option 0; any other value selects the option at index ssesm
            ' minus 6.
            PileCapacityForm.Option7(CShort(Val(ssesm) - 6)).Checked = True
            PileCapacityForm.Text2(17).Text = "0"
            ' n records whether Check8 started off, so it can be switched back after the pass,
            ' since the overrides below may turn it on.
            If PileCapacityForm.Check8.CheckState = 0 Then
                n = 0
            Else
                n = 1
            End If

            If FdIndex = 1 And irasodmx = 1 Then
                PileCapacityForm.Check10.CheckState = 1
                PileCapacityForm.Check8.CheckState = 1
            End If

            If FdIndex = 1 And irasodmx = 0 Then PileCapacityForm.Check10.CheckState = 0
            If FdIndex = 2 And irasodmy = 1 Then
                PileCapacityForm.Check10.CheckState = 1
                PileCapacityForm.Check8.CheckState = 1
            End If

            If FdIndex = 2 And irasodmy = 0 Then PileCapacityForm.Check10.CheckState = 0

            If FdIndex = 1 Then
                RqnXy = 1
                ' With ssesm "6", the shear, moment and epure values go into boxes 15, 14, 12 and
                ' 13, and boxes 8, 9, 11 and 35 are zeroed; other modes use the opposite set, so
                ' only one group is nonzero per pass.
                If ssesm = "6" Then
                    PileCapacityForm.Text2(15).Text = Replace(Format(Math.Abs(dqtecx), "0.00##"), ",", ".")
                    If CombinedModeItem.Checked = 0 Then PileCapacityForm.Text2(14).Text = Replace(Format(dmtecx, "0.00##"), ",", ".")
                    ' In combined mode the moment keeps its sign when isinmx matches the sign of
                    ' the shear and is negated otherwise; e.g. dqtecx = -5, isinmx = 1 and dmtecx
                    ' = 12 write "-12.00".
                    If CombinedModeItem.Checked And isinmx = Math.Sign(dqtecx) Then PileCapacityForm.Text2(14).Text = Replace(Format(dmtecx, "0.00##"), ",", ".")
                    If CombinedModeItem.Checked And isinmx <> Math.Sign(dqtecx) Then PileCapacityForm.Text2(14).Text = Replace(Format(-dmtecx, "0.00##"), ",", ".")
                    'мом. эпюры левых редуцированный
                    PileCapacityForm.Text2(12).Text = Replace(Format(qm1fd_x, "0.00##"), ",", ".")
                    'мом. эпюры левых разность
                    PileCapacityForm.Text2(13).Text = Replace(Format(qm1 - qm1fd_x, "0.00##"), ",", ".")
                    PileCapacityForm.Text2(8).Text = "0"
                    PileCapacityForm.Text2(9).Text = "0"
                    PileCapacityForm.Text2(11).Text = "0"
                    PileCapacityForm.Text2(35).Text = "0"
                Else
                    PileCapacityForm.Text2(15).Text = "0"
                    PileCapacityForm.Text2(14).Text = "0"
                    PileCapacityForm.Text2(12).Text = "0"
                    PileCapacityForm.Text2(13).Text = "0"
                    PileCapacityForm.Text2(8).Text = Replace(Format(Math.Abs(dqtecx), "0.00##"), ",", ".")
                    If CombinedModeItem.Checked = 0 Then PileCapacityForm.Text2(9).Text = Replace(Format(dmtecx, "0.00##"), ",", ".")
                    If CombinedModeItem.Checked And isinmx = Math.Sign(dqtecx) Then PileCapacityForm.Text2(9).Text = Replace(Format(dmtecx, "0.00##"), ",", ".")
                    If CombinedModeItem.Checked And isinmx <> Math.Sign(dqtecx) Then PileCapacityForm.Text2(9).Text = Replace(Format(-dmtecx, "0.00##"), ",", ".")
                    PileCapacityForm.Text2(11).Text = Replace(Format(qm1fd_x, "0.00##"), ",", ".")
                    PileCapacityForm.Text2(35).Text = Replace(Format(qm1 - qm1fd_x, "0.00##"), ",", ".")
                End If
            Else
                RqnXy = 2
                If ssesm = "6" Then
                    PileCapacityForm.Text2(15).Text = Replace(Format(Math.Abs(dqtecy), "0.00##"), ",", ".")
                    If CombinedModeItem.Checked = 0 Then PileCapacityForm.Text2(14).Text = Replace(Format(dmtecy, "0.00##"), ",", ".")
                    If CombinedModeItem.Checked And isinmy = Math.Sign(dqtecy) Then PileCapacityForm.Text2(14).Text = Replace(Format(dmtecy, "0.00##"), ",", ".")
                    If CombinedModeItem.Checked And isinmy <> Math.Sign(dqtecy) Then PileCapacityForm.Text2(14).Text = Replace(Format(-dmtecy, "0.00##"), ",", ".")
                    PileCapacityForm.Text2(12).Text = Replace(Format(qm1fd_y, "0.00##"), ",", ".")
                    PileCapacityForm.Text2(13).Text = Replace(Format(qm2 - qm1fd_y, "0.00##"), ",", ".")
                    PileCapacityForm.Text2(8).Text = "0"
                    PileCapacityForm.Text2(9).Text = "0"
                    PileCapacityForm.Text2(11).Text = "0"
                    PileCapacityForm.Text2(35).Text = "0"
                Else
                    PileCapacityForm.Text2(15).Text = "0"
                    PileCapacityForm.Text2(14).Text = "0"
                    PileCapacityForm.Text2(12).Text = "0"
                    PileCapacityForm.Text2(13).Text = "0"
                    PileCapacityForm.Text2(8).Text = Replace(Format(Math.Abs(dqtecy), "0.00##"), ",", ".")
                    If CombinedModeItem.Checked = 0 Then PileCapacityForm.Text2(9).Text = Replace(Format(dmtecy, "0.00##"), ",", ".")
                    If CombinedModeItem.Checked And isinmy = Math.Sign(dqtecy) Then PileCapacityForm.Text2(9).Text = Replace(Format(dmtecy, "0.00##"), ",", ".")
                    If CombinedModeItem.Checked And isinmy <> Math.Sign(dqtecy) Then PileCapacityForm.Text2(9).Text = Replace(Format(-dmtecy, "0.00##"), ",", ".")
                    PileCapacityForm.Text2(11).Text = Replace(Format(qm1fd_y, "0.00##"), ",", ".")
                    PileCapacityForm.Text2(35).Text = Replace(Format(qm2 - qm1fd_y, "0.00##"), ",", ".")
                End If
            End If
            RqnIndex = 1
            PileCapacityForm.PileCountItem.Text = Str(SvvCount) & " - количество свай в кусте, шт."
            SwellRadius = 0
            SwellFd = 0
            FiOtrSwell = 0
            SwellV = 0
            ' b_contr_moment is only set here and never cleared in this method, so a moment found
            ' on the X pass keeps it true for the Y pass.
            If Val(PileCapacityForm.Text2(14).Text) <> 0 Or Val(PileCapacityForm.Text2(9).Text) <> 0 Then b_contr_moment = True
            If b_contr_moment Then b_contr_rqn_epuri = False

            PileCapacityForm.Timer1.Enabled = True
            ' Waits here, pumping messages, until Timer1Index turns nonzero, so this pass uses
            ' PileCapacityForm's results for the current axis only.
            Do
                System.Windows.Forms.Application.DoEvents()
            Loop While Timer1Index = 0

            RqnXy = 0
            ' Check8 is switched back off only if it started off; a box that was already checked
            ' is left as it is.
            If n = 0 Then
                PileCapacityForm.Check8.CheckState = 0
            Else
                n = 1
            End If

            ' The governing moment for each axis is nmep_max for ssesm "6" and nmepeq_max
            ' otherwise, stored as an absolute value.
            If ssesm = "6" Then
                If FdIndex = 1 Then _pileMomentX = Math.Abs(nmep_max)
                If FdIndex = 2 Then _pileMomentY = Math.Abs(nmep_max)
            Else
                If FdIndex = 1 Then _pileMomentX = Math.Abs(nmepeq_max)
                If FdIndex = 2 Then _pileMomentY = Math.Abs(nmepeq_max)
            End If
            ' These running maxima start at zero before the loop, so after the second pass they
            ' hold the larger of the X and Y results.
            If Math.Abs(nqep_max) > nqmax Then nqmax = Math.Abs(nqep_max)
            If Math.Abs(nmep_max) > nmmax Then nmmax = Math.Abs(nmep_max)
            If Math.Abs(nqepeq_max) > nqmaxeq Then nqmaxeq = Math.Abs(nqepeq_max)
            If Math.Abs(nmepeq_max) > nmmaxeq Then nmmaxeq = Math.Abs(nmepeq_max)

            ' lsv and lsvy take main-form box 6 or 5, subtract twice box 12 or 11, and add twice
            ' box 3; for example, 12 - 2*1 + 2*0.5 gives 11.
            lsv = (Val(Text2(6).Text) - 2 * Val(Text2(12).Text) + 2 * Val(Text2(3).Text))
            lsvy = (Val(Text2(5).Text) - 2 * Val(Text2(11).Text) + 2 * Val(Text2(3).Text))
            qtrosv = Val(Text2(1).Text) + fndop * 9.806652
            If lsv <= lsvy Then
                lschet = lsv
            Else
                lschet = lsvy
            End If

            ' Each info6 rule assigns only while info6 is still 0, so the first matching rule in
            ' order wins.
            If itsv <> 0 Then
                If (n_dlinsv < 1 Or n_dlinsv < 3 * Val(_Text2_3.Text)) And info6 = 0 Then info6 = 4
            Else
                If n_dlinsv < 5 And Val(_Text2_0.Text) <= 25 And info6 = 0 Then info6 = 1
                If n_dlinsv < 10 And Val(_Text2_0.Text) > 25 And (lsv <= 10 Or lsvy <= 10) And info6 = 0 Then info6 = 2
                If n_dlinsv < 15 And Val(_Text2_0.Text) > 25 And (lsv > 10 Or lsvy > 10) And info6 = 0 Then info6 = 3
                If n_dlinsv < fhc And Val(_Text2_0.Text) > 25 And (lsv > 10 Or lsvy > 10) And info6 = 0 And os.Check2.Checked Then info6 = 5
            End If
            ' And binds tighter than Or, so info qualifies when it is 0, 7, or in the range 9 to
            ' 17.
            If irasu = 1 And (info = 0 Or info = 7 Or info >= 9 And info <= 17) And kombi.Check2.CheckState = 0 And (Combo14.SelectedIndex = 0 Or Combo14.SelectedIndex > 2) Then info = 19
            If info <> 0 And (info1 = 0 Or info1 = 7 Or info1 >= 9 And info1 <= 17) And info <> 35 Then info1 = info
            If info = 35 Then info10 = 1
            If Kiuo <> 0 And irasu = 1 And Kiuo > UValue Then UValue = Kiuo
            If ssesm = "6" Then
                ' Commas become dots because Val stops at a comma, which would cut a decimal value
                ' short.
                PileCapacityForm.Text2(1).Text = Replace(PileCapacityForm.Text2(1).Text, ",", ".")
                ' sfd keeps the smaller result of the two passes: the new text is taken when sfd
                ' is still empty or its current value is larger.
                If sfd = "" Or sfd <> "" And Val(sfd) > Val(PileCapacityForm.Text2(1).Text) Then sfd = PileCapacityForm.Text2(1).Text
                If nqmax_sv < nqmax Then nqmax_sv = nqmax
                If nmmax_sv < nmmax Then nmmax_sv = nmmax
            Else
                PileCapacityForm.Text2(6).Text = Replace(PileCapacityForm.Text2(6).Text, ",", ".")
                If sfd = "" Or sfd <> "" And Val(sfd) > Val(PileCapacityForm.Text2(6).Text) Then sfd = PileCapacityForm.Text2(6).Text
                If nqmax_sv < nqmaxeq Then nqmax_sv = nqmaxeq
                If nmmax_sv < nmmaxeq Then nmmax_sv = nmmaxeq
            End If
            If ssesm = "6" Then
                If sfdu = "" Or sfdu <> "" And Val(sfdu) > Val(PileCapacityForm.Text2(0).Text) Then sfdu = PileCapacityForm.Text2(0).Text
            Else
                If sfdu = "" Or sfdu <> "" And Val(sfdu) > Val(PileCapacityForm.Text2(7).Text) Then sfdu = PileCapacityForm.Text2(7).Text
            End If
            FdIndex = FdIndex + 1
        Loop While FdIndex <= 2

        b_rqn_text2_change = False
        irasfd = 0
        ' Command40 is clicked only when its caption does not already contain the word matching
        ' itsv ("висяч" for itsv = 0, "стойк" otherwise).
        If itsv = 0 Then
            If InStr(1, Command40.Text, "висяч") = 0 Then Call Command40_Click(Command40, New System.EventArgs())
        Else
            If InStr(1, Command40.Text, "стойк") = 0 Then Call Command40_Click(Command40, New System.EventArgs())
        End If
        irasfd = 0
        ' A zero capacity is stored as "0.0001", so sfd and sfdu are never zero when koef_nesush
        ' and later code read them.
        If Val(sfd) = 0 Then sfd = "0.0001"
        If Val(sfdu) = 0 Then sfdu = "0.0001"
        Call koef_nesush()
    End Sub

    Private Sub koef_nesush()

        ' The count sets nycrr: 21 or more piles give 1.4, 11 to 20 give 1.55, 6 to 10 give 1.65,
        ' and 1 to 5 give 1.75, while a count of 0 keeps the previous value. For example, SvvCount
        ' 8 gives 1.65.
        If SvvCount >= 21 Then nycrr = 1.4
        If SvvCount <= 20 And SvvCount >= 11 Then nycrr = 1.55
        If SvvCount <= 10 And SvvCount >= 6 Then nycrr = 1.65
        If SvvCount <= 5 And SvvCount >= 1 Then nycrr = 1.75
        ' nycrr_fdu copies the count-based value before the menu overrides below, which change
        ' only nycrr.
        nycrr_fdu = nycrr
        If (PileCapacityForm.CompressionMenu.Checked = True) And (itsv <> 0) Then nycrr = 1.4
        If (PileCapacityForm.PileCapGlobalItem.Checked = True) And (itsv = 0) Then nycrr = 1.4
        ' With Check1 off, any nonzero number typed in Text2(2) or TextBox1 replaces the computed
        ' coefficient; 0 or unparsable text keeps it.
        If PileCapacityForm.Check1.Checked = False Then
            If Val(PileCapacityForm.Text2(2).Text) <> 0 Then nycrr = Val(PileCapacityForm.Text2(2).Text)
            If Val(PileCapacityForm.TextBox1.Text) <> 0 Then nycrr_fdu = Val(PileCapacityForm.TextBox1.Text)
        End If

        ' nycrry0 is 1 in both branches. nycrryn is 1 under SnipStandardItem; otherwise it comes
        ' from the checked menu item and keeps its previous value if none of the three is checked.
        If PileCapacityForm.SnipStandardItem.Checked Then
            nycrry0 = 1
            nycrryn = 1
        Else
            nycrry0 = 1
            If PileCapacityForm.MenuItem5.Checked Then nycrryn = NynCoef1
            If PileCapacityForm.MenuItem6.Checked Then nycrryn = NynCoef2
            If PileCapacityForm.MenuItem7.Checked Then nycrryn = NynCoef3
        End If

    End Sub

End Class
