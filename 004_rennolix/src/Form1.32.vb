' Scans up to six calculation result texts, s1_trans to s6_trans, for known failure phrases and
' turns each one it finds into warnings on the form. Each test is a plain InStr substring search,
' so a warning fires only when the calculation wrote the exact wording, spacing included. When
' iarm_sva is 0, s1 and s2 are read as pedestal or wall results and s3 to s6 as slab-overhang
' results. Those warnings go to marker text boxes, ReportBox, message boxes, Label46/Label47 and
' QaXValue/QaYValue. Otherwise only s1 and s2 are read as pile results: they set i_neud and show
' boxes unless ipodarmsva is 1. The texts are read as they stand, so the warnings mean something
' only after the calculations have filled them; a menu handler also opens the sort window and
' locks this form.
Partial Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Receives the "Aм &gt;= Ar" marker for s6_trans, the last of the six result texts, in the
    ''' iarm_sva = 0 branch.
    ''' </summary>
    Public WithEvents Text11 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Made visible when either overhang pair, s3/s4 or s5/s6, reports transverse reinforcement by
    ''' calculation; ShowDesignWarnings only ever sets it True, never back to False.
    ''' </summary>
    Public WithEvents Label47 As System.Windows.Forms.Label
    ''' <summary>
    ''' Made visible when s1_trans or s2_trans reports transverse reinforcement by calculation or a
    ''' failed stirrup selection; like Label47, this method only sets it True.
    ''' </summary>
    Public WithEvents Label46 As System.Windows.Forms.Label

    ''' <summary>
    ''' Each check is independent: every phrase found adds its own entry and shows its own modal
    ''' box, so a result with three failures gives three boxes in turn. This method never clears
    ''' ReportBox, the marker boxes, the labels, QaXValue/QaYValue or i_neud; it only appends text
    ''' or sets values.
    ''' </summary>
    Private Sub ShowDesignWarnings()

        ' Word for the element under check, spliced into the pedestal/wall messages; it is chosen
        ' from Combo14 below.
        Dim ss1 As String

        ' Branch taken when iarm_sva is 0; it ends with Exit Sub, so the pile checks further down
        ' run only when iarm_sva is nonzero.
        If iarm_sva = 0 Then 'арматура не задана, производим расчет


            ' InStr starting at position 1 returns the 1-based position of the phrase, or 0 when
            ' the phrase is absent, so <> 0 means found. Each of s1 to s6 has its own marker box,
            ' in the order Text3, Text5, Text7, Text10, Text8, Text11; s4 goes to Text10 and s5 to
            ' Text8.
            If (InStr(1, s1_trans, "Aм >= Ar") <> 0) Then
                Text3.Text = "Aм >= Ar"
            End If
            If (InStr(1, s2_trans, "Aм >= Ar") <> 0) Then
                Text5.Text = "Aм >= Ar"
            End If
            If (InStr(1, s3_trans, "Aм >= Ar") <> 0) Then
                Text7.Text = "Aм >= Ar"
            End If
            If (InStr(1, s4_trans, "Aм >= Ar") <> 0) Then
                Text10.Text = "Aм >= Ar"
            End If
            If (InStr(1, s5_trans, "Aм >= Ar") <> 0) Then
                Text8.Text = "Aм >= Ar"
            End If
            If (InStr(1, s6_trans, "Aм >= Ar") <> 0) Then
                Text11.Text = "Aм >= Ar"
            End If

            'трещина
            If (InStr(1, s1_trans, "я МАХ момента до") <> 0) Then
            End If
            If (InStr(1, s2_trans, "я МАХ момента до") <> 0) Then
            End If
            If (InStr(1, s3_trans, "я МАХ момента до") <> 0) Then
            End If
            If (InStr(1, s4_trans, "я МАХ момента до") <> 0) Then
            End If
            If (InStr(1, s5_trans, "я МАХ момента до") <> 0) Then
            End If
            If (InStr(1, s6_trans, "я МАХ момента до") <> 0) Then
            End If

            ' SelectedIndex -1 (nothing selected), 0 and 5 give the pedestal word, and 1 to 4 give
            ' the wall word. Example: index 3 fails this test and passes the next one, so ss1
            ' becomes "стены". An index above 5 matches neither test and leaves ss1 unassigned.
            If (Combo14.SelectedIndex <= 0 Or Combo14.SelectedIndex = 5) Then
                ss1 = "подколонника"
            End If

            If (Combo14.SelectedIndex > 0 And Combo14.SelectedIndex < 5) Then
                ss1 = "стены"
            End If

            ' Shear in X is read from s1_trans and shear in Y from s2_trans; the overhang checks
            ' further down join two texts with Or, so one warning covers both sides of a pair.
            If (InStr(1, s1_trans, "полосе не выполняется") <> 0) Then 'бетонная полоса на сжатие
                ' The report line is appended before the box appears, so ReportBox already holds
                ' it while the user reads the message.
                ReportBox.Text = ReportBox.Text + "В расчете " & ss1 & " на Qх проверка по бетонной полосе не выполняется !" & vbCrLf
                Dim iii As Int16
                ' Style 16 shows a critical icon with a single OK button and blocks until it is
                ' closed; the returned result is stored in iii and not used further.
                iii = MsgBox("В расчете " & ss1 & " на Qх проверка по бетонной полосе не выполняется ! Детали смотрите в отчете.", 16, "Расчет армирования")
            End If
            If (InStr(1, s2_trans, "полосе не выполняется") <> 0) Then 'бетонная полоса на сжатие
                ReportBox.Text = ReportBox.Text + "В расчете " & ss1 & " на Qy проверка по бетонной полосе не выполняется !" & vbCrLf
                Dim iii As Int16
                iii = MsgBox("В расчете " & ss1 & " на Qy проверка по бетонной полосе не выполняется ! Детали смотрите в отчете.", 16, "Расчет армирования")
            End If
            ' Here the box comes before the report line, the reverse of the neighbouring checks,
            ' so the line reaches ReportBox only after the user closes the box.
            If (InStr(1, s1_trans, "Sw>Swmax") <> 0) Then 'превышение шага арматуры
                Dim iii As Int16
                iii = MsgBox("В расчете " & ss1 & " на Qx заданное значения шага хомутов превышает МАХ допустимый ! Детали смотрите в отчете.", 16, "Расчет армирования")
                ReportBox.Text = ReportBox.Text + "В расчете " & ss1 & " на Qx заданное значения шага хомутов превышает МАХ допустимый !" & vbCrLf
            End If
            If (InStr(1, s2_trans, "Sw>Swmax") <> 0) Then 'превышение шага арматуры
                Dim iii As Int16
                iii = MsgBox("В расчете " & ss1 & " на Qy заданное значения шага хомутов превышает МАХ допустимый ! Детали смотрите в отчете.", 16, "Расчет армирования")
                ReportBox.Text = ReportBox.Text + "В расчете " & ss1 & " на Qy заданное значения шага хомутов превышает МАХ допустимый !" & vbCrLf
            End If
            ' The search phrase starts mid-word, so it matches however the word for transverse
            ' reinforcement begins in the result text.
            If (InStr(1, s1_trans, "перечное армирование по расчету!") <> 0) Then 'нет поперечной арм. решетки
                ReportBox.Text = ReportBox.Text + "В расчете " & ss1 & " на Qх поперечное армирование по расчету !" & vbCrLf
                Dim iii As Int16
                iii = MsgBox("В расчете " & ss1 & " на Qх поперечное армирование по расчету ! Детали смотрите в отчете.", 16, "Расчет армирования")
                Label46.Visible = True
            End If
            If (InStr(1, s2_trans, "перечное армирование по расчету!") <> 0) Then 'нет поперечной арм. решетки
                ReportBox.Text = ReportBox.Text + "В расчете " & ss1 & " на Qy поперечное армирование по расчету !" & vbCrLf
                Dim iii As Int16
                iii = MsgBox("В расчете " & ss1 & " на Qy поперечное армирование по расчету ! Детали смотрите в отчете.", 16, "Расчет армирования")
                Label46.Visible = True
            End If
            ' Besides the report line, box and Label46, this check marks the X shear result as
            ' failed by setting QaXValue to -1; the s2_trans check below does the same with
            ' QaYValue.
            If (InStr(1, s1_trans, "Не удалось подобрать поперечную арматуру") <> 0) Then 'прочность по наклонным сечениям при NMAx
                ReportBox.Text = ReportBox.Text + "В расчете " & ss1 & " на Qх заданное поперечное армирование не проходит по расчету !" & vbCrLf
                Dim iii As Int16
                iii = MsgBox("В расчете " & ss1 & " на Qх заданное поперечное армирование не проходит по расчету ! Детали смотрите в отчете.", 16, "Расчет армирования")
                Label46.Visible = True
                QaXValue = -1 'прочность по наклонным сечениям - не проходит
            End If
            If (InStr(1, s2_trans, "Не удалось подобрать поперечную арматуру") <> 0) Then 'прочность по наклонным сечениям при NMAx
                ReportBox.Text = ReportBox.Text + "В расчете " & ss1 & " на Qy заданное поперечное армирование не проходит по расчету !" & vbCrLf
                Dim iii As Int16
                iii = MsgBox("В расчете " & ss1 & " на Qy заданное поперечное армирование не проходит по расчету ! Детали смотрите в отчете.", 16, "Расчет армирования")
                Label46.Visible = True
                QaYValue = -1 'прочность по наклонным сечениям - не проходит
            End If


            ' One shared report line, box and Label47 cover a hit in either s3_trans or s4_trans,
            ' so the message does not say which side failed; the top/bottom pair below works the
            ' same way.
            If (InStr(1, s3_trans, "перечное армирование по расчету!") <> 0) Or (InStr(1, s4_trans, "перечное армирование по расчету!") <> 0) Then 'нет поперечной арм. решетки
                ReportBox.Text = ReportBox.Text + "В расчете (слева/справа) свеса плиты на давление грунта поперечное армирование по расчету !" & vbCrLf
                Dim iii As Int16
                iii = MsgBox("В расчете (слева/справа) свеса плиты поперечное армирование по расчету ! Детали смотрите в отчете.", 16, "Расчет армирования")
                Label47.Visible = True
            End If
            If (InStr(1, s3_trans, "полосе не выполняется") <> 0) Or (InStr(1, s4_trans, "полосе не выполняется") <> 0) Then 'бетонная полоса
                ReportBox.Text = ReportBox.Text + "В расчете (слева/справа) свеса плиты на давление грунта проверка по бетонной полосе не выполняется !" & vbCrLf
                Dim iii As Int16
                iii = MsgBox("В расчете (слева/справа) свеса плиты проверка по бетонной полосе не выполняется ! Детали смотрите в отчете.", 16, "Расчет армирования")
            End If
            ' Uses Label47 just as the left/right pair does, so that one label stands for all four
            ' overhang texts.
            If (InStr(1, s5_trans, "перечное армирование по расчету!") <> 0) Or (InStr(1, s6_trans, "перечное армирование по расчету!") <> 0) Then 'нет поперечной арм. решетки
                ReportBox.Text = ReportBox.Text + "В расчете (верхнего/нижнего)) свеса плиты на давление грунта поперечное армирование по расчету !" & vbCrLf
                Dim iii As Int16
                iii = MsgBox("В расчете (верхнего/нижнего)) свеса плиты поперечное армирование по расчету ! Детали смотрите в отчете.", 16, "Расчет армирования")
                Label47.Visible = True
            End If
            If (InStr(1, s5_trans, "полосе не выполняется") <> 0) Or (InStr(1, s6_trans, "полосе не выполняется") <> 0) Then 'бетонная полоса
                ReportBox.Text = ReportBox.Text + "В расчете (верхнего/нижнего) свеса плиты на давление грунта проверка по бетонной полосе не выполняется !" & vbCrLf
                Dim iii As Int16
                iii = MsgBox("В расчете (верхнего/нижнего) свеса плиты проверка по бетонной полосе не выполняется ! Детали смотрите в отчете.", 16, "Расчет армирования")
            End If
            ' The report line does not name the element or the direction; only the box adds the
            ' pedestal/wall word and Mx.
            If (InStr(1, s1_trans, "Заданный диаметр не проходит по расчету !") <> 0) Then 'не проходит по армированию
                ReportBox.Text = ReportBox.Text + "Заданный диаметр не проходит по расчету !" & vbCrLf
                Dim iii As Int16
                iii = MsgBox("В расчете " & ss1 & " на Мх заданный диаметр не проходит! Детали смотрите в отчете.", 16, "Расчет армирования")
            End If
            If (InStr(1, s2_trans, "Заданный диаметр не проходит по расчету !") <> 0) Then 'не проходит по армированию
                ReportBox.Text = ReportBox.Text + "Заданный диаметр не проходит по расчету !" & vbCrLf
                Dim iii As Int16
                iii = MsgBox("В расчете " & ss1 & " на Мy заданный диаметр не проходит! Детали смотрите в отчете.", 16, "Расчет армирования")
            End If
            If (InStr(1, s3_trans, "Заданный диаметр не проходит по расчету !") <> 0) Or (InStr(1, s4_trans, "Заданный диаметр не проходит по расчету !") <> 0) Then 'не проходит по армированию
                ReportBox.Text = ReportBox.Text + "Заданный диаметр не проходит по расчету !" & vbCrLf
                Dim iii As Int16
                iii = MsgBox("В расчете (слева/справа) свеса плиты на Мх заданный диаметр не проходит! Детали смотрите в отчете.", 16, "Расчет армирования")
            End If
            If (InStr(1, s5_trans, "Заданный диаметр не проходит по расчету !") <> 0) Or (InStr(1, s6_trans, "Заданный диаметр не проходит по расчету !") <> 0) Then 'не проходит по армированию
                ReportBox.Text = ReportBox.Text + "Заданный диаметр не проходит по расчету !" & vbCrLf
                Dim iii As Int16
                iii = MsgBox("В расчете (слева/справа) свеса плиты на Мy заданный диаметр не проходит! Детали смотрите в отчете.", 16, "Расчет армирования")
            End If

            ' The report gets the short text "Ncr < N !", while the box names the element and the
            ' plane of the moment.
            If (InStr(1, s1_trans, "N > Ncr - необходимо увеличить размеры сечения !") <> 0) Then 'не проходит по армированию
                ReportBox.Text = ReportBox.Text + "Ncr < N !" & vbCrLf
                Dim iii As Int16
                iii = MsgBox("В расчете " & ss1 & " в плоскости Мх значение вертикальной нагрузки превысило Ncr! Детали смотрите в отчете.", 16, "Расчет армирования")
            End If

            If (InStr(1, s2_trans, "N > Ncr - необходимо увеличить размеры сечения !") <> 0) Then 'не проходит по армированию
                ReportBox.Text = ReportBox.Text + "Ncr < N !" & vbCrLf
                Dim iii As Int16
                iii = MsgBox("В расчете " & ss1 & " в плоскости Мy значение вертикальной нагрузки превысило Ncr! Детали смотрите в отчете.", 16, "Расчет армирования")
            End If

            If (InStr(1, s1_trans, "Прочность нормального сечения не обеспечена!") <> 0) Then 'не проходит по армированию
                ReportBox.Text = ReportBox.Text + "Прочность нормального сечения не обеспечена!" & vbCrLf
                Dim iii As Int16
                iii = MsgBox("В расчете " & ss1 & " в плоскости Мх не обеспечена прочность сечения! Детали смотрите в отчете.", 16, "Расчет армирования")
            End If

            If (InStr(1, s2_trans, "Прочность нормального сечения не обеспечена!") <> 0) Then 'не проходит по армированию
                ReportBox.Text = ReportBox.Text + "Прочность нормального сечения не обеспечена!" & vbCrLf
                Dim iii As Int16
                iii = MsgBox("В расчете " & ss1 & " в плоскости Мy не обеспечена прочность сечения! Детали смотрите в отчете.", 16, "Расчет армирования")
            End If
            ' The empty Then part skips the two s1/s2 percentage checks for a pedestal whose
            ' Text2(22) value is 0. Val reads a leading number and gives 0 for empty or
            ' non-numeric text, so "0", "" and "abc" all skip them. A value such as "0.5", a wall,
            ' or an unassigned ss1 runs them.
            If (ss1 = "подколонника" And Val(Text2(22).Text) = 0.0) Then 'армирование по места действия изгибающего момента по таблице 11
            Else
                If (InStr(1, s1_trans, "Заданный диаметр не проходит по проценту армирования !") <> 0) Then 'не проходит по диаметру по таблице 11
                    ReportBox.Text = ReportBox.Text + "Заданный диаметр не проходит по проценту армирования !" & vbCrLf
                    Dim iii As Int16
                    iii = MsgBox("В расчете " & ss1 & " на Мх заданный диаметр не проходит по проценту армирования! Детали смотрите в отчете.", 16, "Расчет армирования")
                End If
                If (InStr(1, s2_trans, "Заданный диаметр не проходит по проценту армирования !") <> 0) Then 'не проходит по диаметру по таблице 11
                    ReportBox.Text = ReportBox.Text + "Заданный диаметр не проходит по проценту армирования !" & vbCrLf
                    Dim iii As Int16
                    iii = MsgBox("В расчете " & ss1 & " на Мy заданный диаметр не проходит по проценту армирования! Детали смотрите в отчете.", 16, "Расчет армирования")
                End If
            End If
            ' The overhang percentage checks sit outside that condition, so they run whatever the
            ' element type and Text2(22).
            If (InStr(1, s3_trans, "Заданный диаметр не проходит по проценту армирования !") <> 0) Or (InStr(1, s4_trans, "Заданный диаметр не проходит по проценту армирования !") <> 0) Then 'не проходит по диаметру по таблице 11
                ReportBox.Text = ReportBox.Text + "Заданный диаметр не проходит по проценту армирования !" & vbCrLf
                Dim iii As Int16
                iii = MsgBox("В расчете (слева/справа) свеса плиты на Мх заданный диаметр не проходит по проценту армирования! Детали смотрите в отчете.", 16, "Расчет армирования")
            End If
            If (InStr(1, s5_trans, "Заданный диаметр не проходит по проценту армирования !") <> 0) Or (InStr(1, s6_trans, "Заданный диаметр не проходит по проценту армирования !") <> 0) Then 'не проходит по диаметру по таблице 11
                ReportBox.Text = ReportBox.Text + "Заданный диаметр не проходит по проценту армирования !" & vbCrLf
                Dim iii As Int16
                iii = MsgBox("В расчете (слева/справа) свеса плиты на Мy заданный диаметр не проходит по проценту армирования! Детали смотрите в отчете.", 16, "Расчет армирования")
            End If


            ' The cracking phrase does not contain the shorter "по расчету !" phrase, nor does
            ' that one contain this. A cracking failure therefore does not also trigger the
            ' earlier diameter check, and a plain diameter failure does not trigger this one.
            If (InStr(1, s1_trans, "Заданный диаметр не проходит по расчету на трещинообразование !") <> 0) Then 'не проходит по диаметру по таблице 11
                ReportBox.Text = ReportBox.Text + "Заданный диаметр не проходит по расчету на трещинообразование !" & vbCrLf
                Dim iii As Int16
                iii = MsgBox("В расчете " & ss1 & " на Мх заданный диаметр не проходит по расчету на трещинообразование ! Детали смотрите в отчете.", 16, "Расчет армирования")
            End If

            If (InStr(1, s2_trans, "Заданный диаметр не проходит по расчету на трещинообразование !") <> 0) Then 'не проходит по диаметру по таблице 11
                ReportBox.Text = ReportBox.Text + "Заданный диаметр не проходит по расчету на трещинообразование !" & vbCrLf
                Dim iii As Int16
                iii = MsgBox("В расчете " & ss1 & " на Мy заданный диаметр не проходит по расчету на трещинообразование ! Детали смотрите в отчете.", 16, "Расчет армирования")
            End If
            ' For cracking, the overhang texts are scanned in pairs, s3 with s4 and s5 with s6.
            If (InStr(1, s3_trans, "Заданный диаметр не проходит по расчету на трещинообразование !") <> 0) Or (InStr(1, s4_trans, "Заданный диаметр не проходит по расчету на трещинообразование !") <> 0) Then 'не проходит по диаметру по таблице 11
                ReportBox.Text = ReportBox.Text + "Заданный диаметр не проходит по расчету на трещинообразование !" & vbCrLf
                Dim iii As Int16
                iii = MsgBox("В расчете (слева/справа) свеса плиты на Мх заданный диаметр не проходит по расчету на трещинообразование ! Детали смотрите в отчете.", 16, "Расчет армирования")
            End If
            If (InStr(1, s5_trans, "Заданный диаметр не проходит по расчету на трещинообразование !") <> 0) Or (InStr(1, s6_trans, "Заданный диаметр не проходит по расчету на трещинообразование !") <> 0) Then 'не проходит по диаметру по таблице 11
                ReportBox.Text = ReportBox.Text + "Заданный диаметр не проходит по расчету на трещинообразование !" & vbCrLf
                Dim iii As Int16
                iii = MsgBox("В расчете (слева/справа) свеса плиты на Мy заданный диаметр не проходит по расчету на трещинообразование ! Детали смотрите в отчете.", 16, "Расчет армирования")
            End If

            Exit Sub
        End If
        '
        'арматура задана
        'N max
        '
        If (InStr(1, s1_trans, "Aм >= Ar") <> 0 Or InStr(1, s2_trans, "Aм >= Ar") <> 0) Then
            ' Only s1_trans and s2_trans are read in this branch. i_neud is only ever set to 1 in
            ' this method, so after the call it shows whether at least one pile check found its
            ' phrase. This first check has no early return, so its marker is always written.
            i_neud = 1
            ' This writes to Text3 on MainForm, not to this form's Text3.
            MainForm.Text3.Text = "Aм >= Ar"
        End If

        ' Each pile check sets i_neud before it tests ipodarmsva, so the flag is recorded even
        ' when boxes are suppressed. With ipodarmsva = 1 the method returns at the first phrase
        ' found and skips the rest; those checks could only set i_neud to 1 again, so the flag
        ' ends the same. Nothing is added to ReportBox in this branch.
        If (InStr(1, s1_trans, "полосе не выполняется") <> 0) Then 'бетонная полоса на сжатие
            i_neud = 1
            If (ipodarmsva = 1) Then Exit Sub
            Dim iii As Int16
            iii = MsgBox("В расчете сваи на Q (при действии Nmax) проверка по бетонной полосе не выполняется ! Детали смотрите в отчете.", 16, "Расчет армирования")
        End If
        If (InStr(1, s2_trans, "полосе не выполняется") <> 0) Then 'бетонная полоса на сжатие
            i_neud = 1
            If (ipodarmsva = 1) Then Exit Sub
            Dim iii As Int16
            iii = MsgBox("В расчете сваи на Q (при действии Nmin) проверка по бетонной полосе не выполняется ! Детали смотрите в отчете.", 16, "Расчет армирования")
        End If

        ' As in the bulleted order of the other pile checks, s1_trans is described as the Nmax
        ' case and s2_trans as the Nmin case in the box texts.
        If (InStr(1, s1_trans, "Sw>Swmax") <> 0) Then 'превышение шага арматуры
            i_neud = 1
            If (ipodarmsva = 1) Then Exit Sub
            Dim iii As Int16
            iii = MsgBox("В расчете сваи на Q (при действии Nmax) заданное значения шага хомутов превышает МАХ допустимый ! Детали смотрите в отчете.", 16, "Расчет армирования")
        End If
        If (InStr(1, s2_trans, "Sw>Swmax") <> 0) Then 'превышение шага арматуры
            i_neud = 1
            If (ipodarmsva = 1) Then Exit Sub
            Dim iii As Int16
            iii = MsgBox("В расчете сваи на Q (при действии Nmin) заданное значения шага хомутов превышает МАХ допустимый ! Детали смотрите в отчете.", 16, "Расчет армирования")
        End If

        If (InStr(1, s1_trans, "Заданный диаметр не проходит по расчету !") <> 0) Then 'не проходит по армированию
            i_neud = 1
            If (ipodarmsva = 1) Then Exit Sub
            Dim iii As Int16
            iii = MsgBox("В расчете сваи (при действии Nmax) заданный диаметр продольной арматуры не проходит! Детали смотрите в отчете.", 16, "Расчет армирования")
        End If
        If (InStr(1, s2_trans, "Заданный диаметр не проходит по расчету !") <> 0) Then 'не проходит по армированию
            i_neud = 1
            If (ipodarmsva = 1) Then Exit Sub
            Dim iii As Int16
            iii = MsgBox("В расчете сваи (при действии Nmin) заданный диаметр продольной арматуры не проходит! Детали смотрите в отчете.", 16, "Расчет армирования")
        End If

        ' For the Ncr check, and for the reinforcement-percentage check further down, only
        ' s1_trans is searched in this branch.
        If (InStr(1, s1_trans, "N > Ncr - необходимо увеличить размеры сечения !") <> 0) Then 'не проходит по армированию
            i_neud = 1
            If (ipodarmsva = 1) Then Exit Sub
            Dim iii As Int16
            iii = MsgBox("В расчете сваи значение вертикальной нагрузки превысило Ncr! Детали смотрите в отчете.", 16, "Расчет армирования")
        End If

        If (InStr(1, s1_trans, "Прочность нормального сечения не обеспечена!") <> 0) Then 'не проходит по армированию
            i_neud = 1
            If (ipodarmsva = 1) Then Exit Sub
            Dim iii As Int16
            iii = MsgBox("В расчете сваи (при действии Nmax) не обеспечена прочность сечения! Детали смотрите в отчете.", 16, "Расчет армирования")
        End If

        If (InStr(1, s2_trans, "Прочность нормального сечения не обеспечена!") <> 0) Then 'не проходит по армированию
            i_neud = 1
            If (ipodarmsva = 1) Then Exit Sub
            Dim iii As Int16
            iii = MsgBox("В расчете сваи (при действии Nmin) не обеспечена прочность сечения! Детали смотрите в отчете.", 16, "Расчет армирования")
        End If

        ' Like the other pile checks, this one returns without a box when boxes are
        ' suppressed.
        If (InStr(1, s1_trans, "Заданный диаметр не проходит по проценту армирования !") <> 0) Then 'не проходит по диаметру по таблице 12
            i_neud = 1
            If (ipodarmsva = 1) Then Exit Sub
            Dim iii As Int16
            iii = MsgBox("В расчете сваи заданный диаметр не проходит по проценту армирования! Детали смотрите в отчете.", 16, "Расчет армирования")
        End If

        ' Cracking is checked for both texts, s1_trans under Nmax and s2_trans under Nmin, each
        ' with its own box.
        If (InStr(1, s1_trans, "Заданный диаметр не проходит по расчету на трещинообразование !") <> 0) Then 'не проходит по диаметру по таблице 11
            i_neud = 1
            If (ipodarmsva = 1) Then Exit Sub
            Dim iii As Int16
            iii = MsgBox("В расчете сваи (при действии Nmax) заданный диаметр не проходит по расчету на трещинообразование ! Детали смотрите в отчете.", 16, "Расчет армирования")
        End If

        If (InStr(1, s2_trans, "Заданный диаметр не проходит по расчету на трещинообразование !") <> 0) Then 'не проходит по диаметру по таблице 11
            i_neud = 1
            If (ipodarmsva = 1) Then Exit Sub
            Dim iii As Int16
            iii = MsgBox("В расчете сваи (при действии Nmin) заданный диаметр не проходит по расчету на трещинообразование ! Детали смотрите в отчете.", 16, "Расчет армирования")
        End If

        ' The last two checks cover stirrup selection; each sets i_neud and, unless ipodarmsva is
        ' 1, shows a box naming Qx for s1_trans or Qy for s2_trans.
        If (InStr(1, s1_trans, "Не удалось подобрать поперечную арматуру") <> 0) Then 'прочность по наклонным сечениям при NMAx
            i_neud = 1
            If (ipodarmsva = 1) Then Exit Sub
            Dim iii As Int16
            iii = MsgBox("В расчете сваи на Qх заданное поперечное армирование не проходит по расчету ! Детали смотрите в отчете.", 16, "Расчет армирования")
        End If
        If (InStr(1, s2_trans, "Не удалось подобрать поперечную арматуру") <> 0) Then 'прочность по наклонным сечениям при NMin
            i_neud = 1
            If (ipodarmsva = 1) Then Exit Sub
            Dim iii As Int16
            iii = MsgBox("В расчете сваи на Qy заданное поперечное армирование не проходит по расчету ! Детали смотрите в отчете.", 16, "Расчет армирования")
        End If
    End Sub

    Private Sub _gbfds_10_Click(sender As Object, e As EventArgs) Handles GbfdsMenuItem10.Click
    End Sub


    ''' <summary>
    ''' Show opens sort without waiting, so disabling this form is what keeps the user's input off
    ''' it while sort is open; nothing in this handler turns it back on.
    ''' </summary>
    Private Sub ИспользуемыйСортаментАрматурыПоДиаметрамToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles m_sort.Click
        Me.Enabled = False
        sort.Show()
    End Sub

End Class
