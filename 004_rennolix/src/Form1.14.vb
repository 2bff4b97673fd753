' Swaps the form's working state from one row of the support grid to another. Before loading, it
' steps the grid back to the row in _currentGridRow and calls prisvoenie. Ms1ChangeIndex is set to
' 1 during that step so the handler does not run itself again. It then copies row ns of the shared
' string table sros into controls on this form and on PileCapacityForm, MainForm, kombi, os,
' kolpod and polez, and decodes field 93, a string of one-character flags. Next it rebuilds the
' layer and pull-out grids from RosnTable and srosk, clears the result view when the row really
' changed, and copies the cached numbers in nkif and info_all into shared fields before
' RefreshDisplay. The VB6 alias is used only for reading Combo9 item text.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the previously selected support row, then loads the new row's stored parameters,
    ''' option flags, soil and pull-out tables and results into this form and the PileCapacityForm, MainForm, kombi,
    ''' os and kolpod forms.
    ''' </summary>
    Private Sub MS1_RowColChange(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PileGrid.RowColChange
        ' A value of 1 in Ms1ChangeIndex means a row switch is already running, so any nested
        ' RowColChange leaves at once. A grid with a single row has nothing past row 0 to load.
        If Ms1ChangeIndex = 1 Or PileGrid.Rows = 1 Then Exit Sub

        ' All counters are Short, so row counts and field positions above 32767 would overflow.
        Dim i, n1, ms, j, m, m1 As Short
        Dim rf As String

        Dim nome, ns, ik As Short

        ' A value of 2 skips saving the old row and goes straight to loading the newly selected
        ' one.
        If Ms1ChangeIndex <> 2 Then
            ' The target row is kept in ik, because the grid is moved back to the old row while
            ' prisvoenie runs and must be returned afterwards.
            ik = PileGrid.Row
            ' Setting the flag before moving PileGrid.Row makes any RowColChange raised by that
            ' move exit at the first check.
            Ms1ChangeIndex = 1
            ' The previous row may be past the end if rows were removed since, so prisvoenie is
            ' only called while that row still exists.
            If _currentGridRow <= PileGrid.Rows - 1 Then
                PileGrid.Row = _currentGridRow
                ims1_prev = 0
                prisvoenie()
            End If

            ' Restoring the row and clearing the flag puts the grid back on the user's choice, so
            ' later row changes run normally.
            PileGrid.Row = ik
            Ms1ChangeIndex = 0
        End If

        ' ns is the row being loaded, and nome keeps the row that was current before. Comparing
        ' the two later decides whether the result view is cleared.
        ns = PileGrid.Row
        nome = _currentGridRow
        _currentGridRow = ns

        ' Each field position of sros(ns, k) feeds a fixed control. Positions 2 to 154 are read in
        ' order; a maintainer adding a field must keep the same position wherever the row is
        ' written.
        Text2(0).Text = sros(ns, 2)
        Text2(6).Text = sros(ns, 3)
        Text2(5).Text = sros(ns, 4) ' свая хд
        Text2(48).Text = sros(ns, 5) 'Графа скважина
        Text2(4).Text = sros(ns, 6)
        Text2(3).Text = sros(ns, 7)
        Text2(12).Text = sros(ns, 8)
        Text2(19).Text = sros(ns, 9)
        ' CShort on a non-numeric or empty string throws InvalidCastException, so these check
        ' fields must hold "0", "1" or "2".
        Check4.CheckState = CShort(sros(ns, 10))
        Check5.CheckState = CShort(sros(ns, 11))

        Text2(1).Text = sros(ns, 12)
        Text2(2).Text = sros(ns, 13)
        Text2(7).Text = sros(ns, 14)
        Text2(8).Text = sros(ns, 15)
        Text2(9).Text = sros(ns, 16)
        Text2(14).Text = sros(ns, 17)
        Text2(15).Text = sros(ns, 18)
        Text2(16).Text = sros(ns, 19)
        Text2(17).Text = sros(ns, 20)
        Text2(18).Text = sros(ns, 21)
        Text2(35).Text = sros(ns, 22)
        Text2(36).Text = sros(ns, 23)
        Text2(37).Text = sros(ns, 24)
        Text2(38).Text = sros(ns, 25)
        Text2(39).Text = sros(ns, 26)
        Text2(40).Text = sros(ns, 27)
        Text2(41).Text = sros(ns, 28)
        Text2(42).Text = sros(ns, 29)
        Text2(43).Text = sros(ns, 30)
        Text2(44).Text = sros(ns, 31)
        Text2(10).Text = sros(ns, 32)
        Text2(13).Text = sros(ns, 33)

        Text2(47).Text = sros(ns, 34)

        Text2(30).Text = sros(ns, 35)
        Text2(31).Text = sros(ns, 36)
        ' A string assigned to Boolean Checked goes through VB conversion, so "True", "False" or
        ' numeric text work, and other text, including empty, throws.
        Option1(0).Checked = sros(ns, 37) ' Сваи 
        Option1(1).Checked = sros(ns, 38) ' подсыпка ростверка
        Option1(2).Checked = sros(ns, 39) ' засыпка вокруг сваи
        Option1(3).Checked = sros(ns, 40) ' Подсыпка под плитой или под подошвой
        Check2.CheckState = CShort(sros(ns, 41)) ' плита
        Text2(20).Text = sros(ns, 42)
        Text2(21).Text = sros(ns, 43)
        Text2(22).Text = sros(ns, 44)
        Text2(23).Text = sros(ns, 45)
        Text2(46).Text = sros(ns, 46)
        Text2(45).Text = sros(ns, 47)
        Check3.CheckState = CShort(sros(ns, 48)) ' поворачивать ростверк
        ' Val turns empty or non-numeric text into 0, so a blank field selects the first item. A
        ' number past the item count makes SelectedIndex throw ArgumentOutOfRangeException.
        Combo1.SelectedIndex = Val(sros(ns, 49))
        Combo2.SelectedIndex = Val(sros(ns, 50))
        Combo3.SelectedIndex = Val(sros(ns, 51))
        Combo4.SelectedIndex = Val(sros(ns, 52))
        Combo5.SelectedIndex = Val(sros(ns, 53))
        Combo6.SelectedIndex = Val(sros(ns, 54))
        Combo7.SelectedIndex = Val(sros(ns, 55))
        Combo8.SelectedIndex = Val(sros(ns, 56))

        Text2(24).Text = sros(ns, 57)
        Text2(25).Text = sros(ns, 58)

        Text1(2).Text = sros(ns, 59)
        Text1(20).Text = sros(ns, 60)
        Text1(1).Text = sros(ns, 61)
        Text2(33).Text = sros(ns, 62)
        Text2(34).Text = sros(ns, 63)
        Text2(32).Text = sros(ns, 64)
        Text1(4).Text = sros(ns, 65)
        Text1(5).Text = sros(ns, 66)
        Text1(3).Text = sros(ns, 67)

        ' Field 68 decides whether the pull-out table Grid1 is shown. That choice drives two
        ' opposite sets of buttons: one set is shown and enabled while the other is hidden and
        ' disabled.
        Grid1.Visible = sros(ns, 68)
        If Grid1.Visible Then
            Command6.Visible = True
            Command8.Visible = True
            Command7.Enabled = True
            Command10.Enabled = True
            Command15.Enabled = True
            Command15.Visible = True
            Command16.Enabled = True
            Command16.Visible = True
            Command24.Enabled = True
            Command24.Visible = True
            Command25.Enabled = True
            Command13.Enabled = False
            Command13.Visible = False
            Command14.Enabled = False
            Command14.Visible = False
            Command36.Enabled = False
            Command36.Visible = False
            Command26.Enabled = False
            Command26.Visible = False
            Command37.Enabled = False
            Command38.Enabled = True
            Command37.Visible = False
            Command38.Visible = True
            Command39.Enabled = True
            Command39.Visible = True
            Option1(0).Enabled = False
            Option1(1).Enabled = True
            ' Check2 is enabled only when combined mode is off. With combined mode on, it keeps
            ' whatever enabled state it had before.
            If CombinedModeItem.Checked = False Then
                Check2.Enabled = True
            End If
            Command5.Enabled = True
        Else
            Command6.Visible = False
            Command8.Visible = False
            Command7.Enabled = False
            Command10.Enabled = False
            Command15.Enabled = False
            Command15.Visible = False
            Command16.Enabled = False
            Command16.Visible = False
            Command24.Enabled = False
            Command24.Visible = False
            Command25.Enabled = False
            Command39.Enabled = False
            Command39.Visible = False
            Option1(0).Enabled = True
            Option1(1).Enabled = False
            Command13.Enabled = True
            Command13.Visible = True
            Command14.Enabled = True
            Command14.Visible = True
            Command36.Enabled = True
            Command36.Visible = True
            Command26.Enabled = True
            Command26.Visible = True
            Command37.Enabled = True
            Command38.Enabled = False
            Command37.Visible = True
            Command38.Visible = False
            Check2.Enabled = False
            Command5.Enabled = False
        End If

        ' Fields 69 to 81 restore menu check marks and layer captions. The Boolean ones need
        ' "True"/"False" or numeric text, as above.
        ArrangementMenuItems(0).Checked = sros(ns, 69)
        ArrangementMenuItems(1).Checked = sros(ns, 70)
        MenuItems(0).Checked = sros(ns, 71)
        MenuItems(1).Checked = sros(ns, 72)
        MenuItems(2).Checked = sros(ns, 73)
        MenuItems(3).Checked = sros(ns, 74)
        LayerMenuArray(0).Text = sros(ns, 75)
        LayerMenuArray(6).Text = sros(ns, 76)
        IndirectReinforcementItem.Checked = sros(ns, 77)
        CheckedMenuItem.Checked = sros(ns, 78)
        DrivenPileItem.Checked = sros(ns, 79)
        BoredPileItem.Checked = sros(ns, 80)
        DetailMenuItem.Checked = sros(ns, 81)
        Text17(0).Text = sros(ns, 82)
        Text17(1).Text = sros(ns, 83)
        Text17(2).Text = sros(ns, 84)
        Text17(3).Text = sros(ns, 85)

        ' Only the exact text "1" shows Image3. Anything else, including empty, shows Image5
        ' instead.
        If sros(ns, 86) = "1" Then Image3.Visible = True : Image5.Visible = False Else Image5.Visible = True : Image3.Visible = False
        Command40.Text = sros(ns, 87) 'номер опоры
        ' An empty field would fail Boolean conversion, so it is skipped and the menu item keeps
        ' its current check mark.
        If sros(ns, 88) <> "" Then RfweMenuItem.Checked = sros(ns, 88)
        Text2(11).Text = sros(ns, 89)

        ' Field 90 holds two direction flags. Its first character sets the Mx button and its last
        ' character sets the My button. For example, "10" gives Mx to the left and My away, using
        ' images borrowed from the hidden buttons Command20 to Command23.
        If Strings.Left(sros(ns, 90), 1) = "1" Then

            Command11.Image = Command23.Image
            Command11.Text = "Направление Мх (влево)"

        Else

            Command11.Image = Command22.Image
            Command11.Text = "Направление Мх (вправо)"

        End If

        If Strings.Right(sros(ns, 90), 1) = "1" Then

            Command12.Image = Command20.Image

            Command12.Text = "Направление Мy (на себя)"

        Else

            Command12.Image = Command21.Image

            Command12.Text = "Направление Мy (от себя)"

        End If
        ' Field 91 selects the Combo11 item, with the same Val and range rules as the other combo
        ' boxes.
        Combo11.SelectedIndex = Val(sros(ns, 91))

        ' Character 20 of field 93 sets kombi.Check2 again further down, so the value from field
        ' 93 is the one that stays.
        If sros(ns, 92) = "1" Then kombi.Check2.CheckState = 1 Else kombi.Check2.CheckState = 0 'наличие подошвы
        ' The plate option is always selected before the flags are applied, whatever the row
        ' holds.
        PileCapacityForm.Option1(2).Checked = True 'плитный вариант
        ' Field 93 is a positional flag string read one character at a time with 1-based Mid. Past
        ' the end of the string, Mid returns "". For option indices, Val("") is 0. For the
        ' "0"/else tests, "" is not "0", so the else branch runs. For example, a Mid result of "2"
        ' here checks Option8(2).
        PileCapacityForm.Option8(Val(Mid(sros(ns, 93), 2, 1))).Checked = True

        PileCapacityForm.Option7(Val(Mid(sros(ns, 93), 3, 1))).Checked = True

        If Mid(sros(ns, 93), 4, 1) = "0" Then PileCapacityForm.Check1.CheckState = 0 Else PileCapacityForm.Check1.CheckState = 1
        If Mid(sros(ns, 93), 5, 1) = "0" Then PileCapacityForm.Check4.CheckState = 0 Else PileCapacityForm.Check4.CheckState = 1
        If Mid(sros(ns, 93), 6, 1) = "0" Then PileCapacityForm.Check3.CheckState = 0 Else PileCapacityForm.Check3.CheckState = 1
        PileCapacityForm.Option6(Val(Mid(sros(ns, 93), 7, 1))).Checked = True

        If Mid(sros(ns, 93), 8, 1) = "0" Then PileCapacityForm.Frame22.Enabled = False Else PileCapacityForm.Frame22.Enabled = True


        If Mid(sros(ns, 93), 9, 1) = "0" Then

            PileCapacityForm.Combo2.Visible = False

        Else

            PileCapacityForm.Combo2.Visible = True

        End If

        If Mid(sros(ns, 93), 10, 1) = "0" Then

            PileCapacityForm.Combo3.Visible = False

        Else

            PileCapacityForm.Combo3.Visible = True

        End If

        If Mid(sros(ns, 93), 11, 1) = "0" Then

            PileCapacityForm.Label25.Visible = False

        Else

            PileCapacityForm.Label25.Visible = True

        End If

        If Mid(sros(ns, 93), 12, 1) = "0" Then

            PileCapacityForm.Label26.Visible = False

        Else

            PileCapacityForm.Label26.Visible = True

        End If

        ''''''''подсветка сваи бетон
        If Mid(sros(ns, 93), 13, 1) = "0" Then PileCapacityForm.Check5.CheckState = 0 Else PileCapacityForm.Check5.CheckState = 1
        ''''''подсветка свая арм
        If Mid(sros(ns, 93), 14, 1) = "0" Then PileCapacityForm.Check8.CheckState = 0 Else PileCapacityForm.Check8.CheckState = 1
        ''''' сетка выделил значок
        If Mid(sros(ns, 93), 15, 1) = "0" Then PileCapacityForm.Check9.CheckState = 0 Else PileCapacityForm.Check9.CheckState = 1
        ' The Command4 icon follows the Check9 state that was just set from character 15.
        If PileCapacityForm.Check9.CheckState = 1 Then Command4.Image = PileCapacityForm.Image1.Image Else Command4.Image = PileCapacityForm.Image2.Image
        If Mid(sros(ns, 93), 16, 1) = "0" Then PileCapacityForm.Check6.CheckState = 0 Else PileCapacityForm.Check6.CheckState = 1
        If Mid(sros(ns, 93), 17, 1) = "0" Then PileCapacityForm.Check7.CheckState = 0 Else PileCapacityForm.Check7.CheckState = 1 ' плита
        If Mid(sros(ns, 93), 18, 1) = "0" Then PileCapacityForm.Check10.CheckState = 0 Else PileCapacityForm.Check10.CheckState = 1 ' плита

        If Mid(sros(ns, 93), 19, 1) = "0" Then PileCapacityForm.Check13.CheckState = 0 Else PileCapacityForm.Check13.CheckState = 1 'душа
        If Mid(sros(ns, 93), 20, 1) = "0" Then kombi.Check2.CheckState = 0 Else kombi.Check2.CheckState = 1 ' плиты подошвы
        If Mid(sros(ns, 93), 21, 1) = "0" Then rfefwe.Checked = False Else rfefwe.Checked = True ' подсветка подошвы
        If Mid(sros(ns, 93), 22, 1) = "0" Then MainForm.Option1.Checked = False Else MainForm.Option1.Checked = True ' подсыпка свая
        If Mid(sros(ns, 93), 23, 1) = "0" Then MainForm.Option2.Checked = False Else MainForm.Option2.Checked = True ' плита
        If Mid(sros(ns, 93), 24, 1) = "0" Then MainForm.Check1.CheckState = 0 Else MainForm.Check1.CheckState = 1 'пучение
        If Mid(sros(ns, 93), 25, 1) = "0" Then MainForm.Check3.CheckState = 0 Else MainForm.Check3.CheckState = 1 'пазуха сверху
        If Mid(sros(ns, 93), 26, 1) = "0" Then MainForm.Check4.CheckState = 0 Else MainForm.Check4.CheckState = 1 'пазуха сбоку 
        If Mid(sros(ns, 93), 27, 1) = "0" Then MainForm.rfwe.Checked = False Else MainForm.rfwe.Checked = True ' плита

        ' Characters up to 29 are read for every row. Shorter strings only reach the else branches
        ' described above.
        If Mid(sros(ns, 93), 29, 1) = "0" Then polez.Check7.CheckState = 0 Else polez.Check7.CheckState = 1 ' плита
        ' A string of 29 characters or fewer jumps straight to met. That skips the rest of the
        ' decoding, including the FileMenuArray reset further down.
        If Len(sros(ns, 93)) <= 29 Then GoTo met
        If Mid(sros(ns, 93), 30, 1) = "0" Then PileCapacityForm.lider.Text = "Лидерные скважины (нет)" Else PileCapacityForm.lider.Text = "Лидерные скважины (есть)"
        If Mid(sros(ns, 93), 30, 1) = "0" Then PileCapacityForm.MenuItem10.Checked = False Else PileCapacityForm.MenuItem10.Checked = True ' лидерные скважины 
        If Mid(sros(ns, 93), 31, 1) = "0" Then PileCapacityForm.MenuItem11.Checked = False Else PileCapacityForm.MenuItem11.Checked = True ' лидерные скважины 
        If Mid(sros(ns, 93), 32, 1) = "0" Then PileCapacityForm.MenuItem12.Checked = False Else PileCapacityForm.MenuItem12.Checked = True ' лидерные скважины 
        ' Strings of 30 to 32 characters apply the leader-well flags and then stop, for the same
        ' reason.
        If Len(sros(ns, 93)) <= 32 Then GoTo met
        If Mid(sros(ns, 93), 33, 1) = "0" Then PileCapacityForm.argreg.Checked = False Else PileCapacityForm.argreg.Checked = True 'подсветка схемы армирования ростверка-плиты
        If Mid(sros(ns, 93), 34, 1) = "0" Then PileCapacityForm.rgeg54.Checked = False Else PileCapacityForm.rgeg54.Checked = True 'подсветка схемы армирования ростверка-плиты
        If Mid(sros(ns, 93), 35, 1) = "0" Then PileCapacityForm.erffef.Checked = False Else PileCapacityForm.erffef.Checked = True 'подсветка схемы армирования ростверка-плиты
        If Mid(sros(ns, 93), 36, 1) = "0" Then PileCapacityForm.ererea.Checked = False Else PileCapacityForm.ererea.Checked = True 'подсветка схемы армирования ростверка-плиты
        If Mid(sros(ns, 93), 37, 1) = "0" Then PileCapacityForm.MenuItem11.Enabled = False Else PileCapacityForm.MenuItem11.Enabled = True ' лидерные скважины 
        If Mid(sros(ns, 93), 38, 1) = "0" Then PileCapacityForm.MenuItem12.Enabled = False Else PileCapacityForm.MenuItem12.Enabled = True ' лидерные скважины 
        If Mid(sros(ns, 93), 39, 1) = "0" Then PileCapacityForm.MenuItem13.Enabled = False Else PileCapacityForm.MenuItem13.Enabled = True ' лидерные скважины 
        If Mid(sros(ns, 93), 40, 1) = "0" Then PileCapacityForm.MenuItem22.Enabled = False Else PileCapacityForm.MenuItem22.Enabled = True 'подсветка схемы армирования ростверка-плиты
        If Mid(sros(ns, 93), 41, 1) = "0" Then PileCapacityForm.erffef.Enabled = False Else PileCapacityForm.erffef.Enabled = True 'подсветка схемы армирования ростверка-плиты
        If Mid(sros(ns, 93), 42, 1) = "0" Then PileCapacityForm.ererea.Enabled = False Else PileCapacityForm.ererea.Enabled = True 'подсветка схемы армирования ростверка-плиты
        If Mid(sros(ns, 93), 43, 1) = "0" Then PileCapacityForm.ererea1.Enabled = False Else PileCapacityForm.ererea1.Enabled = True 'подсветка схемы армирования ростверка-плиты
        ' Character 44 has three states. "0" clears argreg1. "1" checks argreg1. "2" first checks
        ' argreg1 here, then clears it again and checks argreg2 on the next two lines.
        If Mid(sros(ns, 93), 44, 1) = "0" Then PileCapacityForm.argreg1.Checked = False Else PileCapacityForm.argreg1.Checked = True 'подсветка схемы армирования ростверка-плиты
        If Mid(sros(ns, 93), 44, 1) = "2" Then PileCapacityForm.argreg1.Checked = False
        If Mid(sros(ns, 93), 44, 1) = "2" Then PileCapacityForm.argreg2.Checked = True Else PileCapacityForm.argreg2.Checked = False
        If Mid(sros(ns, 93), 45, 1) = "0" Then PileCapacityForm.ererea2.Enabled = False Else PileCapacityForm.ererea2.Enabled = True 'подсветка схемы армирования ростверка-плиты
        If Mid(sros(ns, 93), 46, 1) = "0" Then PileCapacityForm.ererea2.Checked = False Else PileCapacityForm.ererea2.Checked = True 'подсветка схемы армирования ростверка-плиты
        If Mid(sros(ns, 93), 47, 1) = "0" Then PileCapacityForm.m_tolsh_podsip.Enabled = False Else PileCapacityForm.m_tolsh_podsip.Enabled = True 'подсветка схемы армирования ростверка-плиты

        If Mid(sros(ns, 93), 48, 1) = "0" Then MainForm.Check5.CheckState = 0 Else MainForm.Check5.CheckState = 1 'ростверк-плита

        ' "0" selects Option11(1), and any other character selects Option11(0).
        If Mid(sros(ns, 93), 49, 1) = "0" Then PileCapacityForm.Option11(1).Checked = True Else PileCapacityForm.Option11(0).Checked = True
        ' Character 50 picks one of four button captions. A character outside "0" to "3" leaves
        ' the caption as it was.
        If Mid(sros(ns, 93), 50, 1) = "0" Then Me.Command30(1).Text = "1"
        If Mid(sros(ns, 93), 50, 1) = "1" Then Me.Command30(1).Text = "2X"
        If Mid(sros(ns, 93), 50, 1) = "2" Then Me.Command30(1).Text = "2Y"
        If Mid(sros(ns, 93), 50, 1) = "3" Then Me.Command30(1).Text = "4"

        ' Character 51 sets the two kolpod boxes as a pair: "0" checks only Check1, "1" checks
        ' only Check2, and "2" checks both. Other values leave both boxes alone.
        If Mid(sros(ns, 93), 51, 1) = "0" Then kolpod.Check1.CheckState = 1 : kolpod.Check2.CheckState = 0
        If Mid(sros(ns, 93), 51, 1) = "1" Then kolpod.Check1.CheckState = 0 : kolpod.Check2.CheckState = 1
        If Mid(sros(ns, 93), 51, 1) = "2" Then kolpod.Check1.CheckState = 1 : kolpod.Check2.CheckState = 1
        If Mid(sros(ns, 93), 52, 1) = "0" Then kolpod.Option1.Checked = False : kolpod.Option2.Checked = True Else kolpod.Option1.Checked = True


        ' Strings shorter than 53 characters predate the later flags. For them, only the two
        ' FileMenuArray items are cleared, and the remaining controls keep their current state.
        If Len(sros(ns, 93)) < 53 Then
            FileMenuArray(1).Checked = False 'склад эл 2
            FileMenuArray(2).Checked = False 'москов эл1а
        Else
            If Mid(sros(ns, 93), 53, 1) = "0" Then FileMenuArray(1).Checked = False Else FileMenuArray(1).Checked = True 'склад эл 2
            If Mid(sros(ns, 93), 54, 1) = "0" Then FileMenuArray(2).Checked = False Else FileMenuArray(2).Checked = True 'москов эл1а

            ' Characters 55 to 58 are one 4-digit number. For example, "0003" selects index 3. The
            ' Items.Count test avoids setting an index on an empty list.
            If Val(Mid(sros(ns, 93), 55, 4)) >= 0 And Combo12(0).Items.Count > 0 Then Combo12(0).SelectedIndex = Val(Mid(sros(ns, 93), 55, 4))

            ' The stored flag is the inverse of the check mark: "0" means checked. m_anker_Click
            ' is called in both branches so that its handler logic runs for the restored state.
            If Mid(sros(ns, 93), 59, 1) = "0" Then m_anker.Checked = True : m_anker_Click(m_anker, New System.EventArgs()) Else m_anker.Checked = False : m_anker_Click(m_anker, New System.EventArgs())

            If Mid(sros(ns, 93), 60, 1) = "0" Then os.Check13.CheckState = 0 Else os.Check13.CheckState = 1 'фундаменты мелкого заложения

            ' Str on a non-negative number adds a leading space. For example, "007" becomes " 7",
            ' and an empty slice becomes " 0".
            Text2(49).Text = Str(Val(Mid(sros(ns, 93), 61, 3))) 'номер колодца на игла
            Text2(50).Text = Str(Val(Mid(sros(ns, 93), 64, 3))) 'номер нвв
            ' Characters 67 and 68 form the Combo14 index. That index later chooses how the layer
            ' table is built.
            Combo14.SelectedIndex = Val(Mid(sros(ns, 93), 67, 2))


            rf = Mid(sros(ns, 93), 67, 2)

            ' Character 71 set to "1" unchecks m_jestk and gives it and DopMenuItem the m_neviden
            ' image. Any other value checks m_jestk, and it clears DopMenuItem's image only when
            ' m_q_sp63 is checked.
            If Val(Mid(sros(ns, 93), 71, 1)) = 1 Then
                m_jestk.Checked = False : m_jestk.Image = m_neviden.Image ' подсветка подкос вертикально
                DopMenuItem.Image = m_neviden.Image
            Else
                m_jestk.Checked = True : If m_q_sp63.Checked = True Then DopMenuItem.Image = Nothing
                m_jestk.Image = m_neviden1.Image 'подсветка подкос вертикально
            End If

            If Val(Mid(sros(ns, 93), 72, 1)) = 1 Then kombi.CheckBox1.Checked = True Else kombi.CheckBox1.Checked = False
            If Val(Mid(sros(ns, 93), 73, 1)) = 1 Then kombi.CheckBox2.Checked = True Else kombi.CheckBox2.Checked = False

            If Val(Mid(sros(ns, 93), 74, 1)) = 1 Then kombi.RadioButton1.Checked = True Else kombi.RadioButton1.Checked = False
            If Val(Mid(sros(ns, 93), 75, 1)) = 1 Then kombi.RadioButton2.Checked = True Else kombi.RadioButton2.Checked = False

            ' RadioButton2 is the default. Character 76 with a value from 1 to 5 overrides it, and
            ' any other value keeps the default.
            MainForm.RadioButton2.Checked = True
            If Val(Mid(sros(ns, 93), 76, 1)) = 1 Then MainForm.RadioButton1.Checked = True
            If Val(Mid(sros(ns, 93), 76, 1)) = 2 Then MainForm.RadioButton2.Checked = True
            If Val(Mid(sros(ns, 93), 76, 1)) = 3 Then MainForm.RadioButton3.Checked = True
            If Val(Mid(sros(ns, 93), 76, 1)) = 4 Then MainForm.RadioButton4.Checked = True
            If Val(Mid(sros(ns, 93), 76, 1)) = 5 Then MainForm.RadioButton5.Checked = True

            ' CheckBox1 stays checked unless character 77 exists and is zero. The length test
            ' stops a missing character, which Val reads as 0, from clearing it.
            MainForm.CheckBox1.Checked = True
            If Val(Mid(sros(ns, 93), 77, 1)) = 0 And Len(Mid(sros(ns, 93), 77, 1)) >= 1 Then MainForm.CheckBox1.Checked = False

            If Val(Mid(sros(ns, 93), 78, 1)) = 1 Then WellCrushMenu.Checked = True Else WellCrushMenu.Checked = False
            If Val(Mid(sros(ns, 93), 79, 1)) = 1 Then PileCapacityForm.CheckBox1.Checked = True Else PileCapacityForm.CheckBox1.Checked = False

        End If

met:
        ' Both the early jumps and the full decoding continue here. The Command45 icon follows
        ' MainForm.Check1, which was set from character 24.
        If MainForm.Check1.CheckState = 1 Then Command45.Image = PileCapacityForm._Image3_0.Image Else Command45.Image = PileCapacityForm._Image3_1.Image
        ' The Command49 icon depends on Form44.Check9, which this row does not set.
        If Form44.Check9.CheckState = 1 Then Command49.Image = Form44.Image1.Image Else Command49.Image = Form44.Image2.Image

        ''''''' номера свай в скважинах
        m = InStr(sros(ns, 94), "/", vbBinaryCompare)

        ' Field 94 holds "first/second". For example, "12/3" finds the slash at 3, giving Left 2 =
        ' "12" and Right 4 - 3 = 1 character = "3". Without a slash, the whole field goes to
        ' Text2(2) and TextBox1 gets "0".
        If m < 1 Then
            PileCapacityForm.Text2(2).Text = sros(ns, 94)
            PileCapacityForm.TextBox1.Text = "0"
        Else
            PileCapacityForm.Text2(2).Text = Strings.Left(sros(ns, 94), m - 1)
            PileCapacityForm.TextBox1.Text = Strings.Right(sros(ns, 94), Len(sros(ns, 94)) - m)
        End If
        '''''''' номера свай в скважинах
        '''''''трутрубки по колонкам
        PileCapacityForm.Text2(4).Text = sros(ns, 95)
        PileCapacityForm.Text2(5).Text = sros(ns, 96)
        PileCapacityForm.Text2(15).Text = sros(ns, 97)
        PileCapacityForm.Text2(14).Text = sros(ns, 98)
        PileCapacityForm.Text2(12).Text = sros(ns, 99)
        PileCapacityForm.Text2(13).Text = sros(ns, 100)
        PileCapacityForm.Text2(8).Text = sros(ns, 101)
        PileCapacityForm.Text2(9).Text = sros(ns, 102)
        PileCapacityForm.Text2(11).Text = sros(ns, 103)
        PileCapacityForm.Text2(35).Text = sros(ns, 104)
        PileCapacityForm.Text2(16).Text = sros(ns, 105)
        PileCapacityForm.Text2(17).Text = sros(ns, 106)
        ' An empty field is filled with the default density text in sros itself, so the stored row
        ' keeps that text from now on.
        If sros(ns, 107) = "" Then sros(ns, 107) = "2.5 (т/м3) - Объемный вес ж/б сваи"
        LayerMenuArray(1).Text = sros(ns, 107)
        ' Fields 108 to 110 are all written to the same Combo2 text, so only field 110 remains
        ' visible.
        MainForm.Combo2.Text = sros(ns, 108) ' арматпакеты количество
        MainForm.Combo2.Text = sros(ns, 109) ' арматпакеты количество
        MainForm.Combo2.Text = sros(ns, 110) ' арматпакеты количество
        MainForm.Text1(20).Text = sros(ns, 111) '   длина рабочей арматуры в квадрате
        MainForm.Text1(1).Text = sros(ns, 112) '   от края до первого стержня
        MainForm.Text1(4).Text = sros(ns, 113) '   от края до первого стержня
        ' Field 114 packs three indices: characters 1-2, 3-4 and 5-7. For example, "0102005"
        ' selects items 1, 2 and 5.
        MainForm.Combo8.SelectedIndex = Val(Mid(sros(ns, 114), 1, 2)) ' номер свай
        MainForm.Combo4.SelectedIndex = Val(Mid(sros(ns, 114), 3, 2))  ' номер скважины
        MainForm.Combo3.SelectedIndex = Val(Mid(sros(ns, 114), 5, 3))  ' номер скважины
        MainForm.Text1(0).Text = sros(ns, 115) ' шаг 8
        MainForm.Text1(3).Text = sros(ns, 116) ' вылет 

        ' Fields 119 to 129 restore captions and text on the other forms as plain strings, without
        ' conversion.
        PileCapacityForm.PileCountItem.Text = sros(ns, 119) ' количество свай в кусте
        PileCapacityForm.MenuItem13.Text = sros(ns, 120) 'название
        PileCapacityForm.MenuItem22.Text = sros(ns, 121) 'название
        kombi.Text2.Text = sros(ns, 122) 'название
        PileCapacityForm.ererea1.Text = sros(ns, 123) 'название
        PileCapacityForm.m_tolsh_podsip.Text = sros(ns, 124) 'название
        os.Text3.Text = sros(ns, 125) 'название
        os.Text4.Text = sros(ns, 126) 'название
        kolpod.Text1.Text = sros(ns, 127) 'номер колодца на игл
        kolpod.Text2.Text = sros(ns, 128) 'номер колодца на игл

        MainForm.Text2(0).Text = sros(ns, 129) 'номер колодца на игл
        '' расстояние от оси опоры до сваепорфиля
        os.Text6(9).Text = sros(ns, 130)
        ' Fields 130 to 134 fill the distance boxes of os, in the control order shown rather than
        ' index order.
        os.Text6(8).Text = sros(ns, 131)
        os.Text6(5).Text = sros(ns, 132)
        os.Text6(6).Text = sros(ns, 133)
        os.Text6(10).Text = sros(ns, 134)
        ' An empty field 135 leaves Combo13's text unchanged.
        If sros(ns, 135) <> "" Then Combo13.Text = sros(ns, 135)
        ' Only "1" checks these os controls. Any other value, including empty, clears them.
        If sros(ns, 136) = "1" Then os.rb1.Checked = True Else os.rb1.Checked = False
        If sros(ns, 137) = "1" Then os.rb2.Checked = True Else os.rb2.Checked = False

        os.TextBox1.Text = sros(ns, 138)
        os.TextBox2.Text = sros(ns, 139)
        os.TextBox3.Text = sros(ns, 140)

        If sros(ns, 141) = "1" Then os.CheckBox111.Checked = True Else os.CheckBox111.Checked = False


        '142 позиция  значение 0 = условный слой ниже основания не учитывается
        '                                1 = условный слой ниже основания
        '                                2=ядро площ.
        '                                3- обе проверки

        If sros(ns, 142) = "0" Then
            ' A field 142 value outside "0" to "3", such as empty, matches none of the four blocks
            ' and leaves both boxes unchanged.
            os.CheckBox3.Checked = False
            os.CheckBox4.Checked = False
        End If
        If sros(ns, 142) = "1" Then
            os.CheckBox3.Checked = True
            os.CheckBox4.Checked = False
        End If
        If sros(ns, 142) = "2" Then
            os.CheckBox3.Checked = False
            os.CheckBox4.Checked = True
        End If
        If sros(ns, 142) = "3" Then
            os.CheckBox3.Checked = True
            os.CheckBox4.Checked = True
        End If
        '143 позиция  значение 0 = узел сопряжения заделка
        '                                1=узел сопряжения шарнир
        If sros(ns, 143) = "0" Then
            ' "0" selects RadioButton1. Any other value, including empty, selects RadioButton2.
            os.RadioButton1.Checked = True

        Else
            os.RadioButton2.Checked = True
        End If
        os.TextBox4.Text = sros(ns, 144)
        If sros(ns, 145) = "1" Then os.CheckBox2.Checked = True Else os.CheckBox2.Checked = False  'свая м_2
        os.TextBox5.Text = sros(ns, 146)
        os.TextBox6.Text = sros(ns, 147)
        ' RadioButton3 is only ever checked here and is never cleared by this row.
        If sros(ns, 148) = "1" Then os.RadioButton3.Checked = True
        os.TextBox7.Text = sros(ns, 149)
        If sros(ns, 150) = "1" Then os.CheckBox110.Checked = True Else os.CheckBox110.Checked = False
        os.TextBox8.Text = sros(ns, 151)
        ' Field 153 goes to m_minrast and field 154 to kombi's TextBox1 as text.
        PileCapacityForm.m_minrast.Text = sros(ns, 153)
        kombi.TextBox1.Text = sros(ns, 154)

        ''' номер гигриго слоя
        For ms = 1 To Combo9.Items.Count
            ' The loop searches Combo9 for the text in SkvNames(ns), using a 1-based counter
            ' against 0-based indices. If nothing matches, the previous selection stays.
            If SkvNames(ns) = VB6.GetItemString(Combo9, ms - 1) Then Combo9.SelectedIndex = ms - 1 : Exit For
        Next
        ''' номер гигриго слоя

        ''''' таблица ЖЕ
        If itimer14 = 1 Then
            ' While itimer14 is 1, the handler stops after the form fields. The tables, the view
            ' reset and the cached results are then not loaded.
            Exit Sub
        End If

        ' Combo14 index 0, no selection (-1), or above 2 builds the layer table from RosnTable.
        ' Indices 1 and 2 call knb instead.
        If Combo14.SelectedIndex <= 0 Or Combo14.SelectedIndex > 2 Then

            ' RosnTable(ns, 1) is the layer count, and six values per layer follow from position
            ' 2. For example, a count of "3" gives 4 rows and reads positions 2 to 19, while
            ' column 0 gets the row number.
            kombi.MS1.Rows = Val(RosnTable(ns, 1)) + 1
            j = 2
            kombi.Text1.Text = RosnTable(ns, 1)
            For n1 = 1 To kombi.MS1.Rows - 1
                kombi.MS1.Row = n1
                For m1 = 0 To 6
                    kombi.MS1.Col = m1
                    If m1 = 0 Then
                        kombi.MS1.Text = Str(n1)
                    Else
                        kombi.MS1.Text = RosnTable(ns, j)
                        j = j + 1

                    End If
                Next m1
            Next n1

        End If
        If Combo14.SelectedIndex = 1 Or Combo14.SelectedIndex = 2 Then

            knb()

        End If
        '''''' таблица ЖЕ
        '''Таблица отрыв
        If Grid1.Visible Then

            ' srosk(ns, 1) is the pull-out row count, and two values per row follow from position
            ' 2 into columns 0 and 1. For example, a count of 2 reads positions 2 to 5. CDbl on an
            ' empty count throws.
            Grid1.Rows = CDbl(srosk(ns, 1)) + 1
            j = 2
            For n1 = 1 To Grid1.Rows - 1
                Grid1.Row = n1
                For m1 = 0 To 2
                    Grid1.Col = m1
                    If m1 <> 2 Then
                        Grid1.Text = srosk(ns, j)
                        j = j + 1
                    Else
                        ' Column 2 holds the row number rather than stored data.
                        Grid1.Text = Str(n1)
                    End If

                Next m1

            Next n1
        End If
        '''Таблица отрыв

        If ns <> nome Then

            ' The layer filter is rebuilt only when the selected row actually changed. It starts
            ' with the "all" entry at index 0.
            Combo10.Items.Clear()
            Combo10.Items.Add("Все")

            If Combo14.SelectedIndex <= 0 Or Combo14.SelectedIndex > 2 Then

                ' Column 6 of the layer table marks special layers, and b_karst_is records whether
                ' any layer is karst.
                kombi.MS1.Col = 6

                b_karst_is = False
                For i = 1 To kombi.MS1.Rows - 1

                    kombi.MS1.Row = i

                    ' Val of "карст" is 0. So karst text gets a "к" suffix, a positive number gets
                    ' "с", and zero or empty text gets the plain row number.
                    If Val(kombi.MS1.Text) = 0 And kombi.MS1.Text <> "карст" Then Combo10.Items.Add(Str(i))
                    If Val(kombi.MS1.Text) = 0 And kombi.MS1.Text = "карст" Then Combo10.Items.Add(Str(i) & "к") : b_karst_is = True
                    If Val(kombi.MS1.Text) > 0 And kombi.MS1.Text <> "карст" Then Combo10.Items.Add(Str(i) & "с")

                Next i

            End If

            If Combo14.SelectedIndex = 1 Or Combo14.SelectedIndex = 2 Then

                ' In the knb modes, the filter only offers layer "1".
                Combo10.Items.Add("1")

            End If
            ' Selecting index 0 shows every layer by default.
            Combo10.SelectedIndex = 0

            ' Result labels, text boxes, the graph and the report are cleared, so nothing from the
            ' previous row stays on screen.
            Check1.CheckState = 0
            Label46.Visible = False
            Label47.Visible = False
            Text3.Text = ""
            Text5.Text = ""
            Text7.Text = ""
            Text10.Text = ""
            Text8.Text = ""
            Text11.Text = ""
            ' RGB(224, 224, 224) is an OLE light grey, and FromOle converts it for the graphics
            ' Clear call.
            Graf_.Clear(System.Drawing.ColorTranslator.FromOle(RGB(224, 224, 224)))
            HelpText.Text = ""
            ReportBox.Text = ""


        End If

        ' When the report box is hidden, Command18's click handler is run for the new row.
        If ReportBox.Visible = False Then

            Call Command18_Click(Command18, New System.EventArgs())

        End If



        ' The idoppol flag tested next is read after idoppol_ has run.
        idoppol_()

        If idoppol = 1 Then
            ' 255 + 65280 is &HFFFF in OLE BGR order, meaning full red plus full green, so the box
            ' turns yellow.
            Text2(31).BackColor = System.Drawing.ColorTranslator.FromOle(255 + 65280)
        Else
            Text2(31).BackColor = System.Drawing.Color.White
        End If
        ' nkif positions 1 to 38 and 40 to 41, and info_all positions 0 to 11, are cached results
        ' for this row. They are copied into shared fields before RefreshDisplay so the display
        ' reads this row's values.
        _settlement = nkif(ns, 1)
        _averageStress = nkif(ns, 2)
        _tiltMomentX = nkif(ns, 3)
        ncry = nkif(ns, 4)
        ngug = nkif(ns, 5)
        _maxStressX = nkif(ns, 6)
        _maxStressY = nkif(ns, 7)
        _bearingCheckCode = nkif(ns, 8)
        nkios = nkif(ns, 9)
        nkion = nkif(ns, 10)
        nkiom = nkif(ns, 11)
        QValue = nkif(ns, 12)
        MLeftValue = nkif(ns, 13)
        QLeftValue = nkif(ns, 14)
        nkipp = nkif(ns, 15)
        nkipps = nkif(ns, 16)
        nkipma = nkif(ns, 17)
        nkirn = nkif(ns, 18)
        QAltValue = nkif(ns, 19)
        nkirr = nkif(ns, 20)
        qkitro = nkif(ns, 21)
        qkitro1 = nkif(ns, 22)
        TpLeftValue = nkif(ns, 23)
        TkLeftValue = nkif(ns, 24)
        iproc = nkif(ns, 25)
        UValue = nkif(ns, 26)
        nkifd = nkif(ns, 27)
        FduValue = nkif(ns, 28)
        nkirm = nkif(ns, 29)
        nkia_2b = nkif(ns, 30)
        nkia_1b = nkif(ns, 31)
        nkia_1a = nkif(ns, 32)
        nkia_2a = nkif(ns, 33)
        nos_hc = nkif(ns, 34)
        nos_gzg0 = nkif(ns, 35)
        nos_gzp = nkif(ns, 36)
        nos_x = nkif(ns, 37)
        nos_y = nkif(ns, 38)
        info3 = info_all(ns, 0)
        info1 = info_all(ns, 1)
        info4 = info_all(ns, 2)
        info5 = info_all(ns, 3)
        NnZIndex = info_all(ns, 4)
        NnWIndex = info_all(ns, 5)
        info6 = info_all(ns, 6)
        info7 = info_all(ns, 7)
        info8 = info_all(ns, 8)
        info9 = info_all(ns, 9)
        info10 = info_all(ns, 10)
        info11 = info_all(ns, 11)

        nkarst_cilindr = nkif(ns, 40)
        KRatio = nkif(ns, 41)


        ' RefreshDisplay runs after all controls and shared fields hold the new row.
        RefreshDisplay()


        ' nkif(ns, 39) is shown divided by 1000 to one decimal. For example, 12340 gives "C:
        ' 12.3", and a negative value shows the error text instead.
        If nkif(ns, 39) >= 0 Then _Text71_2.Text = "C: " + Format((nkif(ns, 39) / 1000), "0.0")
        If nkif(ns, 39) < 0 Then _Text71_2.Text = "C: ОШИБКА !"



    End Sub
End Class
