' Checks the borehole, soil-layer and pile-cap input of the form in a fixed series of passes and
' stops at the first hard error. The passes cover borehole levels, pile caps against their
' borehole, every SoilGrid row, the layer lists in LskvTable, rock and type-9 ordering, pris() for
' each borehole, and the subsidence depths in NskvTable. Each failure writes a message to Label3,
' sets ichec back to 0, hides the Frame7 progress panel and jumps to derr1, which shows the grids
' again. Softer problems appear as MsgBox warnings and the check continues. Some passes also
' rewrite SoilGrid cells, clearing columns that do not apply to a soil type. Text4 ends as "1"
' only when every pass succeeds.
Partial Class BoreholeForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Control flow relies on labels. Hard errors use GoTo derr1, runtime errors reach 1010 through
    ''' On Error, and the success path ends with its own Exit Sub before 1010. Because the grids are
    ''' hidden between the early checks and the end, each exit after the hiding must pass through
    ''' derr1 or the success block to show them again.
    ''' </summary>
    Private Sub Command2_2_Click()
        Dim i3 As Short
        Dim slcv, skpk, zero As String
        Dim i1, i2, jd, jd1, i, j, jrp, lchsl1, lchsl2, jd12, ksv As Short
        Dim sdp As Single
        Dim wg, dlsv As Single
        Dim dossch As Integer
        Dim jrn1, jrn2 As Short
        Dim r As Integer
        Dim i3b2, ii2b1, ii2b2, i23 As Short
        Dim ii2, ii2a As Single
        Dim gh, d0 As Integer
        Dim slr, slgn, l1tmp, l4tmp As String
        Dim v As String
        Dim rst As Integer
        Dim iros, nros As Short

        Dim dnstrv As Single = 0

        Dim derr As String = ""

        ' Any runtime error from here on jumps to 1010, for example an index outside LskvTable,
        ' NskvTable or sros, or an overflow when a value is stored in a Short. The handler reports
        ' a general failure and then falls through into derr1.
        On Error GoTo 1010

        ' Frame7 is the progress panel with ProgressBar and Label7. It stays visible only while
        ' the check runs, and each exit path hides it again.
        Frame7.Visible = True
        Frame4.Visible = False
        Frame8.Visible = False
        Label7.Text = "0 %"
        ' Text4 stays "0" on every failing exit and is set to "1" only at the end of the success
        ' path, so it records whether the last check passed.
        Text4.Text = "0"
        ProgressBar.Value = 1
        ' ichec is 1 only while the check runs. Each exit path, including the error handler, sets
        ' it back to 0.
        ichec = 1
        ' Red on white is the error style for Label3. Only the success path at the end switches it
        ' to black on lime, or to yellow.
        Label3.BackColor = System.Drawing.Color.Red
        Label3.ForeColor = System.Drawing.Color.White
        'проверка задания скважин
        If BoreholeGrid.Rows = 2 Then
            Label3.Visible = True
            Label3.Text = "Не заданы скважины."
            ichec = 0
            ' The grids are not hidden yet, so these two early checks can end with a plain Exit
            ' Sub. Every later failure has to go through derr1 instead.
            Label13_Click(Label13, New System.EventArgs())
            Frame7.Visible = False
            Label3.Visible = True
            Exit Sub
        End If

        If SoilGrid.Rows = 2 Then
            Label3.Visible = True
            Label3.Text = "Не задан набор грунтовых слоев."
            ichec = 0
            Label13_Click(Label13, New System.EventArgs())
            Frame7.Visible = False
            Label3.Visible = True
            Exit Sub
        End If

        ' The progress value rises through fixed milestones (15, 40, 45, 60, 70, 85, 90 and 100
        ' percent), plus a share for each borehole in the first pass.
        ProgressBar.Value = 15
        Label7.Text = "15 %"
        Label7.Refresh()
        ProgressBar.Refresh()
        Frame7.Refresh()
        Label7.Refresh()
        ' DoEvents lets the bar and label repaint during this long method. It also processes any
        ' other pending window messages while the check is still in progress.
        Application.DoEvents()
        Application.DoEvents()

        ' ksv records which of SoilGrid and SoilGridKn was showing, so the same one is
        ' shown again on both the success path and at derr1.
        If SoilGrid.Visible = True Then
            ksv = 1
        Else
            ksv = 2
        End If

        ' The check moves the current row and column of these grids and writes into
        ' SoilGrid cells. The grids stay hidden until derr1 or the success path shows them
        ' again.
        SoilGrid.Visible = False
        SoilGridKn.Visible = False
        PileBaseGrid.Visible = False
        BoreholeGrid.Visible = False
        BoreholeLayerGrid.Visible = False

        'проверка задания грунтовых слоев для скважин и для ростверков
        lchsl1 = BoreholeGrid.Row
        lchsl2 = BoreholeGrid.Col
        jd1 = SoilGrid.Row
        jd12 = SoilGrid.Col
        ' First pass, one iteration per borehole. LskvTable(row, 1) holds the layer count,
        ' LskvTable(row, j + 1) the SoilGrid row of layer j, and LskvTable(row, j + 31) its
        ' thickness. BoreholeGrid column 0 is the name, column 1 the collar level, column 2 the
        ' groundwater level and column 3 the aquitard level, as the error texts show.
        For i = 1 To BoreholeGrid.Rows - 2
            BoreholeGrid.Row = i
            BoreholeGrid.Col = 0
            slcv = BoreholeGrid.Text
            BoreholeGrid.Col = 1
            ' dossch is reset for each borehole, so it only ever sums that borehole's own
            ' thicknesses.
            dossch = 0

            'проверка hw>sn

            'дос - сумма толщин слоев в скважине
            For i1 = 1 To LskvTable(BoreholeGrid.Row, 1)
                dossch = dossch + LskvTable(BoreholeGrid.Row, i1 + 31)
            Next
            ' When Check4 is unchecked, the groundwater level must lie below the borehole bottom.
            ' The thicknesses are in thousandths of the level units, which is why dossch is
            ' divided by 1000.
            If Check4.CheckState = 0 Then
                skpk = BoreholeGrid.Text
                BoreholeGrid.Col = 2
                ' For example, a collar at 100 with thicknesses summing to 12000 puts the bottom
                ' at 88. A groundwater level of 90 gives 88 <= 90, so the check fails. A level of
                ' 85 passes.
                If Val(skpk) - dossch / 1000 <= Val(BoreholeGrid.Text) Then
                    Label13_Click(Label13, New System.EventArgs())
                    Label3.Visible = True
                    Label3.Text = "Включите флажок ГРУНТОВЫЕ ВОДЫ или задайте УГВ ниже дна скважины. Скважина " + slcv
                    BoreholeGrid.Col = 2
                    ichec = 0
                    Label13_Click(Label13, New System.EventArgs())
                    Frame7.Visible = False
                    Label3.Visible = True
                    GoTo derr1
                End If
                ' Column 1 is selected again so that BoreholeGrid.Text in the pile-cap comparisons
                ' below reads the collar level.
                BoreholeGrid.Col = 1
            End If

            ' With no cap rows in Form1.PileGrid, nros is forced to 1 so the loop still runs once.
            nros = Form1.PileGrid.Rows - 1
            If Form1.PileGrid.Rows = 1 Or nros < 1 Then nros = 1
            For iros = 1 To nros
                ipris = iros
                priss()
                SoilGrid.Col = 9
                rst = 0
                ' When the borehole has more than one layer, its second layer's SoilGrid row is
                ' selected before column 9 is read. The Rows - 2 bounds keep Row inside the data
                ' rows.
                If LskvTable(BoreholeGrid.Row, 1) > 1 And LskvTable(BoreholeGrid.Row, 3) <= SoilGrid.Rows - 2 Then
                    SoilGrid.Row = LskvTable(BoreholeGrid.Row, 3)
                End If

                If Val(SoilGrid.Text) = 9 Then
                    rst = LskvTable(BoreholeGrid.Row, 33)
                End If

                ' The first layer's SoilGrid row is selected before the pile-cap loop continues.
                If LskvTable(BoreholeGrid.Row, 2) <= SoilGrid.Rows - 2 Then
                    SoilGrid.Row = LskvTable(BoreholeGrid.Row, 2)
                End If

                ' These comparisons only apply to caps whose SkvNames entry equals this borehole's
                ' name. The base level is Val(sros(iros, 5)) - Val(_headerText) + Val(Text1.Text),
                ' and subtracting Val(_deleteText) gives the tip level. With a base of 95, a
                ' _deleteText of 10, a collar of 100 and a bottom at 88, the tip is 85. That is
                ' not above the collar and the base is not below 88, but 85 < 88, so the third
                ' branch fails.
                If Val(sros(iros, 5)) - Val(_headerText) + Val(Text1.Text) - Val(_deleteText) > Val(BoreholeGrid.Text) And SkvNames(iros) = slcv Then
                    Label13_Click(Label13, New System.EventArgs())
                    Label3.Visible = True

                    ' Column 0 is selected so that the message carries the borehole name instead
                    ' of the collar level.
                    BoreholeGrid.Col = 0
                    Label3.Text = "Низ свай выше устья. Ростверк " + sros(iros, 1) + ". Скажина " + BoreholeGrid.Text + "."
                    Call fundu()
                    ichec = 0
                    Label13_Click(Label13, New System.EventArgs())
                    Frame7.Visible = False
                    Label3.Visible = True
                    GoTo derr1

                ElseIf Val(sros(iros, 5)) - Val(_headerText) + Val(Text1.Text) < Val(BoreholeGrid.Text) - dossch / 1000 And SkvNames(iros) = slcv Then
                    Label13_Click(Label13, New System.EventArgs())
                    Label3.Visible = True
                    BoreholeGrid.Col = 0

                    Label3.Text = "Подошва ниже дна скважины. Ростверк " + sros(iros, 1) + ". Скажина " + BoreholeGrid.Text + "."
                    Call fundu()
                    ichec = 0
                    Label13_Click(Label13, New System.EventArgs())
                    Frame7.Visible = False
                    Label3.Visible = True
                    GoTo derr1
                ElseIf Val(sros(iros, 5)) - Val(_headerText) + Val(Text1.Text) - Val(_deleteText) < Val(BoreholeGrid.Text) - dossch / 1000 And SkvNames(iros) = slcv Then
                    Label13_Click(Label13, New System.EventArgs())
                    Label3.Visible = True
                    BoreholeGrid.Col = 0
                    Label3.Text = "Низ сваи ниже дна скважины. Ростверк " + sros(iros, 1) + ". Скажина " + BoreholeGrid.Text + "."
                    Call fundu()
                    ichec = 0

                    Label13_Click(Label13, New System.EventArgs())
                    Frame7.Visible = False
                    Label3.Visible = True
                    GoTo derr1
                End If

                BoreholeGrid.Col = 3
543:                BoreholeGrid.Col = 1
            Next
            ' This pass fills the bar from 15 toward 30 percent in proportion to the borehole
            ' index. Borehole 2 of 4 gives 22.5, which the Integer Value property stores as 22
            ' under VB's round-half-to-even.
            ProgressBar.Value = 15 + 15 * i / (BoreholeGrid.Rows - 2)
            Label7.Text = Format(ProgressBar.Value, "0") & " %"
            Label7.Refresh()
            ProgressBar.Refresh()
            Frame7.Refresh()
            Label7.Refresh()
            Application.DoEvents()
            Application.DoEvents()
        Next


        ' Second pass: a borehole fails if its groundwater level in column 2 is above its collar
        ' in column 1. A collar of 100 with a groundwater level of 101 fails, and equal values
        ' pass.
        For i = 1 To BoreholeGrid.Rows - 2
            BoreholeGrid.Row = i
            BoreholeGrid.Col = 1
            slcv = BoreholeGrid.Text
            BoreholeGrid.Col = 2
            If Val(slcv) < Val(BoreholeGrid.Text) Then
                BoreholeGrid.Col = 0
                Label13_Click(Label13, New System.EventArgs())
                Label3.Visible = True
                Label3.Text = "УГВ выше устья. Скажина " + BoreholeGrid.Text + "."
                ichec = 0
                Label13_Click(Label13, New System.EventArgs())
                Frame7.Visible = False
                Label3.Visible = True
                GoTo derr1
            End If
        Next

        ProgressBar.Value = 40
        Label7.Text = "40 %"
        Label7.Refresh()
        ProgressBar.Refresh()
        Frame7.Refresh()
        Label7.Refresh()
        Application.DoEvents()
        Application.DoEvents()


        For i = 1 To BoreholeGrid.Rows - 2
            BoreholeGrid.Row = i
            BoreholeGrid.Col = 2
            slcv = BoreholeGrid.Text
            BoreholeGrid.Col = 3
            ' Third pass: the aquitard level in column 3 must be strictly below the groundwater
            ' level. A groundwater level of 90 with an aquitard at 90 fails because the test uses
            ' <=.
            If Val(slcv) <= Val(BoreholeGrid.Text) Then
                BoreholeGrid.Col = 0
                Label13_Click(Label13, New System.EventArgs())
                Label3.Visible = True
                Label3.Text = "Водоупор выше или равен УГВ. Скажина " + BoreholeGrid.Text + "."
                ichec = 0
                Label13_Click(Label13, New System.EventArgs())
                Frame7.Visible = False
                Label3.Visible = True
                GoTo derr1
            End If
        Next

        ProgressBar.Value = 45
        Label7.Text = "45 %"
        Label7.Refresh()
        ProgressBar.Refresh()
        Frame7.Refresh()
        Label7.Refresh()
        Application.DoEvents()
        Application.DoEvents()

        ' MrzIndex is reset once for the whole layer set and never cleared inside the loop.
        ' Once a frozen or talik row sets it, every later row that reaches the block below
        ' clears the options on os, MainForm and PileCapacityForm again.
        MrzIndex = 0

        ' Soil pass, one iteration per SoilGrid row. Column 9 holds the soil type code, read with
        ' Val, and jd keeps it for the type-16 test. A row whose column 21 holds one of the two
        ' iciness values takes the frozen branch, which skips every check after the Else for that
        ' row.
        For i = 1 To SoilGrid.Rows - 2
            SoilGrid.Row = i
            SoilGrid.Col = 9
            jd = Val(SoilGrid.Text)
            SoilGrid.Col = 21
            ' Only these two exact strings in column 21 select the frozen branch. Any other text,
            ' including an empty cell, takes the Else branch.
            If SoilGrid.Text = "< 0.2" Or SoilGrid.Text = "0.2<=Ii<=0.4" Then
                SoilGrid.Col = 9
                MrzIndex = 1
                ' A frozen row may only have type code 1, 2, 3, 4, 10, 11, 12, 14 or 16. Val turns
                ' texts such as "01" and "1" into the same number.
                If Val(SoilGrid.Text) <> 01 And Val(SoilGrid.Text) <> 02 And Val(SoilGrid.Text) <> 03 And Val(SoilGrid.Text) <> 04 And Val(SoilGrid.Text) <> 10 And Val(SoilGrid.Text) <> 11 And Val(SoilGrid.Text) <> 12 And Val(SoilGrid.Text) <> 14 And Val(SoilGrid.Text) <> 16 Then
                    Label3.Visible = True
                    Label3.Text = "Некорректный тип вечномерзого грунта " + SoilGrid.Text
                    ichec = 0
                    Label13_Click(Label13, New System.EventArgs())
                    Frame7.Visible = False
                    Label3.Visible = True
                    GoTo derr1
                End If
                ' When j reaches 9 it jumps to 10, so columns 2 to 8 and 10 to 20 are emptied
                ' while the type code in column 9 is kept.
                For j = 2 To 20
                    If j = 9 Then j = 10
                    SoilGrid.Col = j
                    SoilGrid.Text = ""
                Next
                SoilGrid.Col = 22
                ' The frozen-soil temperature in column 22 must be at most -0.3. A value of -0.2
                ' fails, -0.3 passes, and an empty cell reads as 0 and fails.
                If Val(SoilGrid.Text) > -0.3 Then
                    Label3.Visible = True
                    Label3.Text = "Некорректная температура грунта №" + Str(SoilGrid.Row)
                    ichec = 0
                    Label13_Click(Label13, New System.EventArgs())
                    Frame7.Visible = False
                    Label3.Visible = True
                    GoTo derr1
                End If
            Else

                ' Type 16 is accepted only in the frozen branch. Without one of the two iciness
                ' values in column 21, it stops the check here.
                If jd = 16 Then
                    Label3.Visible = True
                    Label3.Text = "Не задана льдистость 16 типа грунта"
                    ichec = 0
                    Label13_Click(Label13, New System.EventArgs())
                    Frame7.Visible = False
                    Label3.Visible = True
                    GoTo derr1
                End If

                ' SoilGrid.Col is still 21. A talik row keeps its text and sets MrzIndex.
                ' Every other non-permafrost value in column 21 is overwritten with "Нет", and
                ' the temperature in column 22 is emptied.
                If SoilGrid.Text = "таликовый" Then MrzIndex = 1 Else SoilGrid.Text = "Нет"
                SoilGrid.Col = 22 : SoilGrid.Text = ""

56571:
                If MrzIndex = 1 Then
                    os.Check1.CheckState = 0 : os.Check2.CheckState = 0 : os.Check9.CheckState = 0
                    Form1.Command45.Image = PileCapacityForm._Image3_1.Image
                    MainForm.Check1.CheckState = 0
                    Form1.Command4.Image = PileCapacityForm.Image2.Image
                    PileCapacityForm.Check9.CheckState = 0 : PileCapacityForm.Check8.CheckState = 0
                End If

                ' Depending on the type code, cells that the later checks do not require for that
                ' type are emptied. For example, types 1 and 9 lose columns 14, 15 and 18, and
                ' type 15 loses columns 14 to 19.
                SoilGrid.Col = 9
                If Val(SoilGrid.Text) = 1 Or Val(SoilGrid.Text) = 9 Then 'пески
                    SoilGrid.Col = 14 : SoilGrid.Text = "" : SoilGrid.Col = 15 : SoilGrid.Text = "" : SoilGrid.Col = 18 : SoilGrid.Text = ""
                ElseIf Val(SoilGrid.Text) = 2 Or Val(SoilGrid.Text) = 3 Then 'пыль
                    SoilGrid.Col = 14 : SoilGrid.Text = "" : SoilGrid.Col = 15 : SoilGrid.Text = "" : SoilGrid.Col = 16 : SoilGrid.Text = "" : SoilGrid.Col = 18 : SoilGrid.Text = ""
                ElseIf Val(SoilGrid.Text) = 4 Then
                    SoilGrid.Col = 14 : SoilGrid.Text = "" : SoilGrid.Col = 15 : SoilGrid.Text = "" : SoilGrid.Col = 16 : SoilGrid.Text = "" : SoilGrid.Col = 18 : SoilGrid.Text = ""
                ElseIf Val(SoilGrid.Text) = 5 Or Val(SoilGrid.Text) = 6 Or Val(SoilGrid.Text) = 7 Then 'глинистые
                    SoilGrid.Col = 15 : SoilGrid.Text = "" : SoilGrid.Col = 16 : SoilGrid.Text = "" : SoilGrid.Col = 17 : SoilGrid.Text = ""
                ElseIf Val(SoilGrid.Text) = 8 Then 'скальные
                    ' For type 8, columns 3, 5 and 11 are set to "1" when they read as zero,
                    ' column 23 is forced to "0", and columns 14 and 16 to 19 are emptied.
                    SoilGrid.Col = 3 : If Val(SoilGrid.Text) = 0 Then SoilGrid.Text = "1"
                    SoilGrid.Col = 5 : If Val(SoilGrid.Text) = 0 Then SoilGrid.Text = "1"
                    SoilGrid.Col = 11 : If Val(SoilGrid.Text) = 0 Then SoilGrid.Text = "1"
                    SoilGrid.Col = 23 : SoilGrid.Text = "0"

                    SoilGrid.Col = 14 : SoilGrid.Text = ""
                    SoilGrid.Col = 16 : SoilGrid.Text = ""
                    SoilGrid.Col = 17 : SoilGrid.Text = ""
                    SoilGrid.Col = 18 : SoilGrid.Text = ""
                    SoilGrid.Col = 19 : SoilGrid.Text = ""
                ElseIf Val(SoilGrid.Text) = 10 Then 'супеси
                    SoilGrid.Col = 15 : SoilGrid.Text = "" : SoilGrid.Col = 16 : SoilGrid.Text = "" : SoilGrid.Col = 17 : SoilGrid.Text = ""
                ElseIf Val(SoilGrid.Text) = 11 Or Val(SoilGrid.Text) = 12 Or Val(SoilGrid.Text) = 14 Then 'суглинки или глины или ледниковые
                    SoilGrid.Col = 15 : SoilGrid.Text = "" : SoilGrid.Col = 16 : SoilGrid.Text = "" : SoilGrid.Col = 17 : SoilGrid.Text = "" : SoilGrid.Col = 18 : SoilGrid.Text = ""
                ElseIf Val(SoilGrid.Text) = 13 Then
                    SoilGrid.Col = 15 : SoilGrid.Text = "" : SoilGrid.Col = 16 : SoilGrid.Text = "" : SoilGrid.Col = 17 : SoilGrid.Text = ""
                ElseIf Val(SoilGrid.Text) = 15 Then 'озерные
                    SoilGrid.Col = 14 : SoilGrid.Text = "" : SoilGrid.Col = 15 : SoilGrid.Text = "" : SoilGrid.Col = 16 : SoilGrid.Text = "" : SoilGrid.Col = 17 : SoilGrid.Text = "" : SoilGrid.Col = 18 : SoilGrid.Text = "" : SoilGrid.Col = 19 : SoilGrid.Text = ""
                Else
                    SoilGrid.Col = 9 : If Val(SoilGrid.Text) = 5 Or Val(SoilGrid.Text) = 6 Or Val(SoilGrid.Text) = 7 Or Val(SoilGrid.Text) = 13 Then
                        SoilGrid.Col = 8 : If SoilGrid.Text = "Нет" Then
                            SoilGrid.Col = 19
                            SoilGrid.Text = ""
                        End If
                    End If
                End If
4422:
                SoilGrid.Col = 9
                ' For type codes 5, 6, 7, 10, 11, 12, 13 and 14, column 14 (IL) must not be empty.
                ' v is "12" only for type 12, which also needs a negative IL.
                If Val(SoilGrid.Text) = 5 Or Val(SoilGrid.Text) = 6 Or Val(SoilGrid.Text) = 7 Or Val(SoilGrid.Text) = 11 Or Val(SoilGrid.Text) = 12 Or Val(SoilGrid.Text) = 13 Or Val(SoilGrid.Text) = 10 Or Val(SoilGrid.Text) = 14 Then '--------------------------------пластичные грунты 
                    If Val(SoilGrid.Text) = 12 Then v = "12" Else v = ""
                    SoilGrid.Col = 14
                    If SoilGrid.Text = "" Then
                        Label3.Visible = True
                        Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Не задано значение IL."
                        ichec = 0
                        Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo derr1
                    End If

                    ' For type 12, an IL of 0 or more fails. For example, -0.1 passes and 0 fails.
                    If Val(SoilGrid.Text) >= 0 And v = "12" Then
                        Label3.Visible = True
                        Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Значение IL должно быть <0."
                        ichec = 0
                        Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo derr1
                    End If

                End If

                SoilGrid.Col = 9
                ' For type 13, a subsidence flag of "Нет" in column 8 only raises a warning, and
                ' the check continues.
                If Val(SoilGrid.Text) = 13 Then 'лессы
                    SoilGrid.Col = 8
                    If SoilGrid.Text = "Нет" Then
                        MsgBox("Внимание, для лессовых грунтов не задана просадка.", MsgBoxStyle.Information, "Лессовые грунты")
                    End If
                End If

                'связные грунты
                SoilGrid.Col = 9
                ' For type codes 5, 6, 7, 10 and 13, column 18 (Ip) must be filled. i3 keeps the
                ' type code because SoilGrid.Col moves to 18 before the type-10 range test.
                If Val(SoilGrid.Text) = 10 Or Val(SoilGrid.Text) = 5 Or Val(SoilGrid.Text) = 6 Or Val(SoilGrid.Text) = 7 Or Val(SoilGrid.Text) = 13 Then
                    i3 = Val(SoilGrid.Text)
                    SoilGrid.Col = 18
                    If SoilGrid.Text = "" Then
                        Label3.Visible = True
                        Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Не задано число пластичности Ip."
                        ichec = 0
                        Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo derr1
                    End If
                    ' For type 10, an Ip outside 1 to 7 only raises a warning. An Ip below 1 is
                    ' still a hard error for every type in this group.
                    If i3 = 10 Then 'Супеси с Ip
                        If Val(SoilGrid.Text) < 1 Or Val(SoilGrid.Text) > 7 Then
                            MsgBox("Внимание. Для супеси задано некорректное число пластичности. Согласно таблице 11 пособия к СНиП 2.02.01-83 для супесей 1<=Lp<=7.", MsgBoxStyle.Information, "Число пластичности")
                        End If
                    End If
                    If Val(SoilGrid.Text) < 1 Then
                        Label3.Visible = True
                        Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Число пластичности Ip должно быть >=1."
                        ichec = 0
                        Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo derr1
                    End If
                End If

                'не связные грунты
                SoilGrid.Col = 9

                ' Types 1 and 9 need one of the three listed grain-size texts in column 16,
                ' compared exactly, so any other spelling or an empty cell fails.
                If Val(SoilGrid.Text) = 1 Or Val(SoilGrid.Text) = 9 Then
                    SoilGrid.Col = 16
                    If SoilGrid.Text <> "гравелист." And SoilGrid.Text <> "крупный" And SoilGrid.Text <> "ср.крупности" Then
                        Label3.Visible = True
                        Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Не задана крупность песчаного грунта."
                        ichec = 0
                        Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo derr1
                    End If
                End If

                SoilGrid.Col = 9
                ' Types 1, 2, 3, 4 and 9 need one of the three density texts in column 17, matched
                ' exactly.
                If Val(SoilGrid.Text) = 1 Or Val(SoilGrid.Text) = 9 Or Val(SoilGrid.Text) = 2 Or Val(SoilGrid.Text) = 3 Or Val(SoilGrid.Text) = 4 Then
                    SoilGrid.Col = 17
                    If SoilGrid.Text <> "сред.плотн." And SoilGrid.Text <> "плотный" And SoilGrid.Text <> "рыхлый" Then
                        Label3.Visible = True
                        Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Не задана плотность песчаного грунта."
                        ichec = 0
                        Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo derr1
                    End If
                End If

                SoilGrid.Col = 9
                ' Val(...) < 5 also takes in codes 0 to 4, so those codes, together with 9, 10,
                ' 11, 12 and 14, need a nonzero porosity in column 19. v keeps the type text for
                ' the density warnings below.
                If Val(SoilGrid.Text) = 10 Or Val(SoilGrid.Text) = 11 Or Val(SoilGrid.Text) = 12 Or Val(SoilGrid.Text) = 14 Or Val(SoilGrid.Text) = 9 Or Val(SoilGrid.Text) < 5 Then 'значение коэф пористости обяз для глинистых, лессовых, ледниковых
                    v = SoilGrid.Text
                    SoilGrid.Col = 19
                    If SoilGrid.Text = "" Or Val(SoilGrid.Text) = 0 Then
                        Label3.Visible = True
                        Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Не задан коэффициент пористости."
                        ichec = 0
                        Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo derr1
                    End If
                    ' zero holds the porosity text from column 19 while SoilGrid.Col moves to 17
                    ' to read the density state.
                    zero = SoilGrid.Text
                    SoilGrid.Col = 17
                    ' The density-against-porosity checks only warn and never stop the check. For
                    ' type 1, a dense soil needs e <= 0.55, medium density needs 0.55 < e <= 0.7,
                    ' and loose soil needs e > 0.7. A dense soil with e = 0.6 therefore warns.
                    If Val(v) = 1 Then 'песок
                        If SoilGrid.Text = "плотный" And Val(zero) > 0.55 Then
                            ' SoilGrid is shown while the message box is open, so the user can see
                            ' the table, and it is hidden again afterwards because the check is
                            ' still running.
                            SoilGrid.Visible = True
                            SoilGrid.Refresh()
                            MsgBox("Внимание. Для " + v + "-го типа грунта задано некорректное значение коэффициента пористости для плотного состояния. Согласно таблице Б.10 ГОСТ25100-2020 должно быть e<=0.55.", MsgBoxStyle.Information, "Коэффициент пористости")
                            SoilGrid.Visible = False
                        End If
                        If SoilGrid.Text = "сред.плотн." And (Val(zero) <= 0.55 Or Val(zero) > 0.7) Then
                            SoilGrid.Visible = True
                            SoilGrid.Refresh()
                            MsgBox("Внимание. Для " + v + "-го типа грунта задано некорректное значение коэффициента пористости для состояния средней плотности. Согласно таблице Б.10 ГОСТ25100-2020 должно быть 0.55<e<=0.7.", MsgBoxStyle.Information, "Коэффициент пористости")
                            SoilGrid.Visible = False
                        End If
                        If SoilGrid.Text = "рыхлый" And Val(zero) <= 0.7 Then
                            SoilGrid.Visible = True
                            SoilGrid.Refresh()
                            MsgBox("Внимание. Для " + v + "-го типа грунта задано некорректное значение коэффициента пористости для рыхлого состояния. Согласно таблице Б.10 ГОСТ25100-2020 должно быть e>0.7.", MsgBoxStyle.Information, "Коэффициент пористости")
                            SoilGrid.Visible = False
                        End If
                    End If

                    ' For type 9, the warnings fire for a dense soil with e > 0.6, for medium
                    ' density outside 0.55 < e <= 0.75, and for loose soil with e <= 0.75.
                    If Val(v) = 9 Then 'пески лессовые
                        If SoilGrid.Text = "плотный" And Val(zero) > 0.6 Then
                            SoilGrid.Visible = True
                            SoilGrid.Refresh()
                            MsgBox("Внимание. Для " + v + "-го типа грунта задано некорректное значение коэффициента пористости для плотного состояния. Согласно таблице Б.10 ГОСТ25100-2020 должно быть e<0.6.", MsgBoxStyle.Information, "Коэффициент пористости")
                            SoilGrid.Visible = False
                        End If
                        If SoilGrid.Text = "сред.плотн." And (Val(zero) <= 0.55 Or Val(zero) > 0.75) Then
                            SoilGrid.Visible = True
                            SoilGrid.Refresh()
                            MsgBox("Внимание. Для " + v + "-го типа грунта задано некорректное значение коэффициента пористости для состояния средней плотности. Согласно таблице Б.10 ГОСТ25100-2020 должно быть 0.55<e<=0.75.", MsgBoxStyle.Information, "Коэффициент пористости")
                            SoilGrid.Visible = False
                        End If
                        If SoilGrid.Text = "рыхлый" And Val(zero) <= 0.75 Then
                            SoilGrid.Visible = True
                            SoilGrid.Refresh()
                            MsgBox("Внимание. Для " + v + "-го типа грунта задано некорректное значение коэффициента пористости для рыхлого состояния. Согласно таблице Б.10 ГОСТ25100-2020 должно быть e>0.75.", MsgBoxStyle.Information, "Коэффициент пористости")
                            SoilGrid.Visible = False
                        End If
                    End If

                    ' For type 2, the limits are 0.6 and 0.75. The message text names type 2
                    ' directly instead of using v.
                    If Val(v) = 2 Then 'пыль
                        If SoilGrid.Text = "плотный" And Val(zero) > 0.6 Then
                            SoilGrid.Visible = True
                            SoilGrid.Refresh()
                            MsgBox("Внимание. Для 2-го типа грунта задано некорректное значение коэффициента пористости для плотного состояния. Согласно таблице Б.10 ГОСТ25100-2020 должно быть e<=0.6.", MsgBoxStyle.Information, "Коэффициент пористости")
                            SoilGrid.Visible = False
                        End If
                        If SoilGrid.Text = "сред.плотн." And (Val(zero) <= 0.6 Or Val(zero) > 0.75) Then
                            SoilGrid.Visible = True
                            SoilGrid.Refresh()
                            MsgBox("Внимание. Для 2-го типа грунта задано некорректное значение коэффициента пористости для состояния средней плотности. Согласно таблице Б.10 ГОСТ25100-2020 должно быть 0.6<e<=0.75.", MsgBoxStyle.Information, "Коэффициент пористости")
                            SoilGrid.Visible = False
                        End If
                        If SoilGrid.Text = "рыхлый" And Val(zero) <= 0.75 Then
                            SoilGrid.Visible = True
                            SoilGrid.Refresh()
                            MsgBox("Внимание. Для 2-го типа грунта задано некорректное значение коэффициента пористости для рыхлого состояния. Согласно таблице Б.10 ГОСТ25100-2020 должно быть e>0.75.", MsgBoxStyle.Information, "Коэффициент пористости")
                            SoilGrid.Visible = False
                        End If
                    End If

                    ' Types 3 and 4 share the limits 0.6 and 0.8. For example, a medium-density
                    ' soil with e = 0.85 warns.
                    If Val(v) = 3 Or Val(v) = 4 Then 'пыль лессовая
                        If SoilGrid.Text = "плотный" And Val(zero) > 0.6 Then
                            SoilGrid.Visible = True
                            SoilGrid.Refresh()
                            MsgBox("Внимание. Для " + v + "-го типа грунта задано некорректное значение коэффициента пористости для плотного состояния. Согласно таблице Б.10 ГОСТ25100-2020 должно быть e<=0.6.", MsgBoxStyle.Information, "Коэффициент пористости")
                            SoilGrid.Visible = False
                        End If
                        If SoilGrid.Text = "сред.плотн." And (Val(zero) <= 0.6 Or Val(zero) > 0.8) Then
                            SoilGrid.Visible = True
                            SoilGrid.Refresh()
                            MsgBox("Внимание. Для " + v + "-го типа грунта задано некорректное значение коэффициента пористости для состояния средней плотности. Согласно таблице Б.10 ГОСТ25100-2020 должно быть 0.6<e<=0.8.", MsgBoxStyle.Information, "Коэффициент пористости")
                            SoilGrid.Visible = False
                        End If
                        If SoilGrid.Text = "рыхлый" And Val(zero) <= 0.8 Then
                            SoilGrid.Visible = True
                            SoilGrid.Refresh()
                            MsgBox("Внимание. Для " + v + "-го типа грунта задано некорректное значение коэффициента пористости для рыхлого состояния. Согласно таблице Б.10 ГОСТ25100-2020 должно быть e>0.8.", MsgBoxStyle.Information, "Коэффициент пористости")
                            SoilGrid.Visible = False
                        End If
                    End If

                End If

                SoilGrid.Col = 8
                ' A row flagged "Да" in column 8 (subsidence) needs a porosity in column 19 that
                ' is nonzero and no greater than 1.222222. For example, 1.25 fails and 1.2 passes.
                If SoilGrid.Text = "Да" Then 'просадка 
                    SoilGrid.Col = 19
                    If SoilGrid.Text = "" Or Val(SoilGrid.Text) = 0 Then
                        Label3.Visible = True
                        Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Не задан коэффициент пористости."
                        ichec = 0
                        Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo derr1
                    End If
                    If Val(SoilGrid.Text) > 1.222222 Then
                        Label3.Visible = True
                        Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Завышенное значение коэф. пористости."
                        ichec = 0
                        Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo derr1
                    End If
                End If

                SoilGrid.Col = 15
                ' A positive Rc,n in column 15 is allowed only for type 8 and only when the row is
                ' not flagged for subsidence. The subsidence test runs first, so a row with both
                ' problems reports the subsidence one.
                If Val(SoilGrid.Text) > 0 Then 'заданы Rc
                    SoilGrid.Col = 8
                    If SoilGrid.Text = "Да" Then
                        Label3.Visible = True
                        Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Задана просадочность для скалы."
                        ichec = 0
                        Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo derr1
                    End If
                    SoilGrid.Col = 9 : If Val(SoilGrid.Text) <> 8 Then
                        Label3.Visible = True
                        Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Значение Rc,n>0 только для скального грунта."
                        ichec = 0
                        Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo derr1
                    End If
                End If

                SoilGrid.Col = 9
                ' Type 8 rows take this branch and skip the moisture, required-column and swelling
                ' checks below.
                If Val(SoilGrid.Text) = 8 Then
                    SoilGrid.Col = 15
                    If Val(SoilGrid.Text) = 0 Then
                        Label3.Visible = True
                        Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Не задано значение Rc,n."
                        ichec = 0
                        Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo derr1
                    End If
                    ' Val reads only the leading number of the cell. The same cell can therefore
                    ' also carry the "выветр" text and the "]" that the next two tests require.
                    If InStr(SoilGrid.Text, "выветр") = 0 Then
                        Label3.Visible = True
                        Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Не задана выветрелость в колонке Rc,n."
                        ichec = 0
                        Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo derr1
                    End If
                    If InStr(SoilGrid.Text, "]") = 0 Then
                        Label3.Visible = True
                        Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Не задан показатель качества породы."
                        ichec = 0
                        Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo derr1
                    End If
                Else
                    SoilGrid.Col = 9
                    ' Types 1, 2, 3, 4 and 9 need one of the three moisture texts in column 20. v
                    ' keeps the type code for the type-3 rule.
                    If Val(SoilGrid.Text) = 1 Or Val(SoilGrid.Text) = 2 Or Val(SoilGrid.Text) = 3 Or Val(SoilGrid.Text) = 9 Or Val(SoilGrid.Text) = 4 Then
                        v = SoilGrid.Text
                        SoilGrid.Col = 20
                        If SoilGrid.Text <> "маловлаж." And SoilGrid.Text <> "влажный" And SoilGrid.Text <> "насыщен" Then
                            Label3.Visible = True
                            Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Не задана влажность песчаного грунта."
                            ichec = 0
                            Label13_Click(Label13, New System.EventArgs())
                            Frame7.Visible = False
                            Label3.Visible = True
                            GoTo derr1
                        End If
                        ' Type 3 may not use the saturated moisture text. The other two moisture
                        ' texts are accepted.
                        If Val(v) = 3 And SoilGrid.Text = "насыщен" Then
                            Label3.Visible = True
                            Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Неверно задана влажность грунта."
                            ichec = 0
                            Label13_Click(Label13, New System.EventArgs())
                            Frame7.Visible = False
                            Label3.Visible = True
                            GoTo derr1
                        End If
                    Else
                        ' All other types need a non-empty column 20 that is not one of the three
                        ' moisture texts of the types above.
                        SoilGrid.Col = 20
                        If SoilGrid.Text = "" Then
                            Label3.Visible = True
                            Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Не задана степень влажности грунта."
                            ichec = 0
                            Label13_Click(Label13, New System.EventArgs())
                            Frame7.Visible = False
                            Label3.Visible = True
                            GoTo derr1
                        ElseIf SoilGrid.Text = "маловлаж." Or SoilGrid.Text = "влажный" Or SoilGrid.Text = "насыщен" Then
                            ' A moisture text that belongs only to the types above is erased from
                            ' the cell before the error is reported.
                            SoilGrid.Text = ""
                            Label3.Visible = True
                            Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Не задана степень влажности грунта."
                            ichec = 0
                            Label13_Click(Label13, New System.EventArgs())
                            Frame7.Visible = False
                            Label3.Visible = True
                            GoTo derr1
                        End If
                    End If
                    ' The loop visits columns 2 to 12 and 14, then 23. When j is 13 it becomes 14,
                    ' and when j is 15 it becomes 23, after which Next makes it 24 and the loop
                    ' ends. Column 13 is never checked, and column 23 takes the place of 15.
                    For j = 2 To 15
                        If j = 13 Then j = 14
                        If j = 15 Then j = 23
                        SoilGrid.Col = j
                        If j = 3 And Val(SoilGrid.Text) = 0 Then
                            Label3.Visible = True
                            Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Не задан модуль Е."
                            ichec = 0
                            Label13_Click(Label13, New System.EventArgs())
                            Frame7.Visible = False
                            Label3.Visible = True
                            GoTo derr1
                        End If
                        If j = 4 And Val(SoilGrid.Text) = 0 Then
                            Label3.Visible = True
                            Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Не задано значение YII."
                            ichec = 0
                            Label13_Click(Label13, New System.EventArgs())
                            Frame7.Visible = False
                            Label3.Visible = True
                            GoTo derr1
                        End If

                        If j = 5 And Val(SoilGrid.Text) = 0 Then
                            Label3.Visible = True
                            Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Не задано значение ФII."
                            ichec = 0
                            Label13_Click(Label13, New System.EventArgs())
                            Frame7.Visible = False
                            Label3.Visible = True
                            GoTo derr1
                        End If
                        If j = 7 And Val(SoilGrid.Text) = 0 Then
                            Label3.Visible = True
                            Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Не задан кф.Пуассона."
                            ichec = 0
                            Label13_Click(Label13, New System.EventArgs())
                            Frame7.Visible = False
                            Label3.Visible = True
                            GoTo derr1
                        End If
                        ' The subsidence flag is compared after LCase, so "Да" and "да" are both
                        ' accepted, and anything else fails.
                        If j = 8 And LCase(SoilGrid.Text) <> "да" And LCase(SoilGrid.Text) <> "нет" Then
                            Label3.Visible = True
                            Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Не указана просадочность."
                            ichec = 0
                            Label13_Click(Label13, New System.EventArgs())
                            Frame7.Visible = False
                            Label3.Visible = True
                            GoTo derr1
                        End If
                        If j = 9 Then
                            slr = SoilGrid.Text
                        End If

                        If j = 9 Then
                            If Val(SoilGrid.Text) = 0 Then
                                Label3.Visible = True
                                Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Не задан тип грунта."
                                ichec = 0
                                Label13_Click(Label13, New System.EventArgs())
                                Frame7.Visible = False
                                Label3.Visible = True
                                GoTo derr1
                            Else
                                ' The type code is rewritten as Str(Val(text)). Str puts a leading
                                ' space before a positive number, so "07" becomes " 7".
                                SoilGrid.Text = Str(Val(SoilGrid.Text))
                            End If
                        End If

                        'проверка связных грунтов
                        If j = 10 And Val(SoilGrid.Text) = 0 Then
                            Label3.Visible = True
                            Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Не задано значение YI."
                            ichec = 0
                            Label13_Click(Label13, New System.EventArgs())
                            Frame7.Visible = False
                            Label3.Visible = True
                            GoTo derr1
                        End If
                        If j = 11 And Val(SoilGrid.Text) = 0 Then
                            Label3.Visible = True
                            Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Не задано значение ФI."
                            ichec = 0
                            Label13_Click(Label13, New System.EventArgs())
                            Frame7.Visible = False
                            Label3.Visible = True
                            GoTo derr1
                        End If
                        ' IL bands by type: type 5 needs IL <= 0.25, type 6 needs 0.25 < IL <=
                        ' 0.5, and type 7 needs IL > 0.5. For example, type 6 with IL = 0.6 fails
                        ' at the second test.
                        If j = 14 Then

                            If Val(slr) = 5 And Val(SoilGrid.Text) > 0.25 Then
                                Label3.Visible = True
                                Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Для типа 5 значение IL>0.25."
                                ichec = 0

                                Label13_Click(Label13, New System.EventArgs())
                                Frame7.Visible = False
                                Label3.Visible = True
                                GoTo derr1
                            End If
                            If Val(slr) = 6 And Val(SoilGrid.Text) <= 0.25 Then
                                Label3.Visible = True
                                Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Для типа 6 значение IL<0.25."
                                ichec = 0

                                Label13_Click(Label13, New System.EventArgs())
                                Frame7.Visible = False
                                Label3.Visible = True
                                GoTo derr1
                            End If
                            If Val(slr) = 6 And Val(SoilGrid.Text) > 0.5 Then
                                Label3.Visible = True
                                Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Для типа 6 значение IL>0.5."
                                ichec = 0

                                Label13_Click(Label13, New System.EventArgs())
                                Frame7.Visible = False
                                Label3.Visible = True
                                GoTo derr1
                            End If
                            If Val(slr) = 7 And Val(SoilGrid.Text) <= 0.5 Then
                                Label3.Visible = True
                                Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Для типа 7 значение IL<=0.5."
                                ichec = 0
                                Label13_Click(Label13, New System.EventArgs())
                                Frame7.Visible = False
                                Label3.Visible = True
                                GoTo derr1
                            End If
                        End If

                        ' Column 23 only has to be non-empty here. Its content is checked after
                        ' the loop.
                        If j = 23 And SoilGrid.Text = "" Then
                            Label3.Visible = True
                            Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Не задано набухание"
                            ichec = 0

                            Label13_Click(Label13, New System.EventArgs())
                            Frame7.Visible = False
                            Label3.Visible = True
                            GoTo derr1

                        End If
                    Next

                    ' Columns 23, 24 and 25 are read together. The error texts name them Esw, Esh
                    ' and psw.
                    SoilGrid.Col = 23 : slgn = SoilGrid.Text
                    SoilGrid.Col = 24 : l1tmp = SoilGrid.Text
                    SoilGrid.Col = 25 : l4tmp = SoilGrid.Text

                    ' The row passes when all three read as zero or all three read as nonzero.
                    ' Otherwise the first missing value is reported. Val reads only up to the
                    ' first "/", so a list such as "0/0.02/0.05" counts as zero.
                    If Val(slgn) = 0 And Val(l1tmp) = 0 And Val(l4tmp) = 0 Then

                    ElseIf Val(slgn) <> 0 And Val(l1tmp) <> 0 And Val(l4tmp) <> 0 Then

                    ElseIf Val(slgn) = 0 And InStr(slgn, "/") <= 0 Then
                        Label3.Visible = True
                        Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Не задано значение Esw."
                        ichec = 0
                        Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo derr1
                    ElseIf Val(l1tmp) = 0 Then
                        Label3.Visible = True
                        Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Не задано значение Esh."
                        ichec = 0
                        Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo derr1
                    ElseIf Val(l4tmp) = 0 Then
                        Label3.Visible = True
                        Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Не задано значение psw."
                        ichec = 0
                        Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo derr1

                    End If

56575:
                    SoilGrid.Col = 23 : jrp = 0 : v = SoilGrid.Text


                    ' A list in column 23 must begin with 0. For example, "0.01/0.02" fails
                    ' because Val gives 0.01.
                    If InStr(v, "/") > 0 And Val(v) <> 0 Then
                        Label3.Visible = True
                        Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Неверно задано значение Esw."
                        ichec = 0
                        Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        MsgBox("В строке " & Format(i, "0") & " задана последовательность значений Esw, в этом случае перове число должно быть равно нулю, т.к. оно соотвествует первому числу из последовательности значений для psw, равному давлению набухания.", MsgBoxStyle.Exclamation, "Ввод данных")
                        GoTo derr1
                    End If

                    ' jrp counts the slashes in the Esw text. It is then compared with jrn2, the
                    ' slash count of psw, so both lists hold the same number of values.
                    For j = 1 To Len(v)
                        If Mid(v, j, 1) = "/" Then jrp = jrp + 1
                    Next j

                    SoilGrid.Col = 25 : jrn2 = 0 : v = SoilGrid.Text
                    For j = 1 To Len(v)
                        ' jrn1 ends at the position of the last slash in psw, which the next test
                        ' uses to read the final value.
                        If Mid(v, j, 1) = "/" Then jrn2 = jrn2 + 1 : jrn1 = j
                    Next j
                    If jrp <> jrn2 Then
                        Label3.Visible = True
                        Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Неверно задано значение Esw,psw"
                        ichec = 0
                        Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        MsgBox("В строке " & Format(i, "0") & " количество заданных значений Esw должно быть равно количеству заданных значений  psw!", MsgBoxStyle.Exclamation, "Ввод данных")
                        GoTo derr1
                    End If

                    If jrn2 > 0 Then
                        ' The value after the last slash of psw must be zero. "0.2/0.1/0" passes,
                        ' and "0.2/0.1/0.05" fails.
                        If Val(Mid(v, jrn1 + 1, 100)) <> 0 Then
                            Label3.Visible = True
                            Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Неверно задано значение psw"
                            ichec = 0
                            Label13_Click(Label13, New System.EventArgs())
                            Frame7.Visible = False
                            Label3.Visible = True
                            MsgBox("В строке " & Format(i, "0") & " задана последовательность значений psw, в этом случае последнее число должно быть равно нулю.", MsgBoxStyle.Exclamation, "Ввод данных")

                            GoTo derr1
                        End If
                    End If

                    SoilGrid.Col = 23 : jrp = 1 : v = SoilGrid.Text
                    ' Commas become points so that Val, which only accepts a point as the decimal
                    ' sign, reads decimal commas correctly.
                    v = Replace(v, ",", ".")
                    wg = Val(v)
45:                     jrp = InStr(jrp, v, "/")
                    If jrp > 0 Then
                        ' The text to the right of the current slash is read with Val, which stops
                        ' at the next slash, so dlsv is only the next value. jrp then moves past
                        ' this slash for the next InStr through label 45.
                        dlsv = Val(Strings.Right(v, Len(v) - jrp))
                        jrp = jrp + 1
                        ' Esw values must rise strictly. For "0/0.02/0.05", 0.02 > 0 and 0.05 >
                        ' 0.02 both pass. "0/0.02/0.02" fails on the repeated value.
                        If dlsv <= wg Then
                            Label3.Visible = True
                            Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Неверно задано значение Esw."
                            ichec = 0
                            Label13_Click(Label13, New System.EventArgs())
                            Frame7.Visible = False
                            Label3.Visible = True
                            MsgBox("В строке " & Format(i, "0") & " задана последовательность значений Esw, в этом случае значения чисел должны следовать по возрастанию в соответствии с заданными значениями psw по убыванию.", MsgBoxStyle.Exclamation, "Ввод данных")
                            GoTo derr1
                        End If
                        wg = dlsv
                        GoTo 45
                    End If
46:
                    ' After the increasing-order walk, a list may not start or end with a slash.
                    If Strings.Left(v, 1) = "/" Or Strings.Right(v, 1) = "/" Then
                        Label3.Visible = True
                        Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Неверно задано значение Esw."
                        ichec = 0
                        Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        MsgBox("В строке " & Format(i, "0") & " некорректно задана последовательность значений Esw.", MsgBoxStyle.Exclamation, "Ввод данных")
                        GoTo derr1
                    End If

                    SoilGrid.Col = 25 : jrp = 1 : v = SoilGrid.Text
                    v = Replace(v, ",", ".")
                    wg = Val(v)
47:                     jrp = InStr(jrp, v, "/")
                    If jrp > 0 Then
                        dlsv = Val(Strings.Right(v, Len(v) - jrp))
                        jrp = jrp + 1
                        ' psw values must fall strictly. The walk mirrors the Esw loop through
                        ' label 47, so "0.2/0.1/0" passes and "0.2/0.2/0" fails.
                        If dlsv >= wg Then
                            Label3.Visible = True
                            Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Неверно задано значение psw"
                            ichec = 0
                            Label13_Click(Label13, New System.EventArgs())
                            Frame7.Visible = False
                            Label3.Visible = True
                            MsgBox("В строке " & Format(i, "0") & " задана последовательность значений psw, в этом случае значения чисел должны следовать по убыванию в соответствии с заданными значениями Esw по возрастанию.", MsgBoxStyle.Exclamation, "Ввод данных")
                            GoTo derr1
                        End If
                        wg = dlsv
                        GoTo 47
                    End If
48:
                    If Strings.Left(v, 1) = "/" Or Strings.Right(v, 1) = "/" Then
                        Label3.Visible = True
                        Label3.Text = "В наборе слой №" & Str(SoilGrid.Row) & ". Неверно задано значение psw"
                        ichec = 0
                        Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        MsgBox("В строке " & Format(i, "0") & " некорректно задана последовательность значений Esw.", MsgBoxStyle.Exclamation, "Ввод данных")
                        GoTo derr1
                    End If
                End If
            End If


5657:
        Next

        ProgressBar.Value = 60
        Label7.Text = "60 %"
        Label7.Refresh()
        ProgressBar.Refresh()
        Frame7.Refresh()
        Label7.Refresh()
        Application.DoEvents()
        Application.DoEvents()

        'проверка задания послед. слоев в скважинах
        BoreholeGrid.Col = 0
        ' Layer-list pass. Each borehole needs a positive layer count, and every listed layer
        ' needs a positive thickness and a positive SoilGrid row reference.
        For i = 1 To BoreholeGrid.Rows - 2
            BoreholeGrid.Row = i
            If LskvTable(i, 1) <= 0 Then
                Label3.Visible = True
                Label3.Text = "Скважина " + BoreholeGrid.Text + ". Не задан состав скважины."
                ichec = 0
                Label13_Click(Label13, New System.EventArgs())
                Frame7.Visible = False
                Label3.Visible = True
                GoTo derr1
            End If
            For j = 1 To LskvTable(i, 1)
                If LskvTable(i, j + 31) <= 0 Then
                    Label3.Visible = True
                    Label3.Text = "Скважина " + BoreholeGrid.Text + ". Не заданы все толщины слоев."
                    ichec = 0
                    Label13_Click(Label13, New System.EventArgs())
                    Frame7.Visible = False
                    Label3.Visible = True
                    GoTo derr1
                End If
                If LskvTable(i, j + 1) <= 0 Then
                    Label3.Visible = True
                    Label3.Text = "Скважина " + BoreholeGrid.Text + ". Неверно задан грунтовый слой."
                    ichec = 0
                    Label13_Click(Label13, New System.EventArgs())
                    Frame7.Visible = False
                    Label3.Visible = True
                    GoTo derr1
                End If
            Next

        Next


        ProgressBar.Value = 70
        Label7.Text = "70 %"
        Label7.Refresh()
        ProgressBar.Refresh()
        Frame7.Refresh()
        Label7.Refresh()
        Application.DoEvents()
        Application.DoEvents()

        'скальные грунты позже пластичный или сыпучих
        BoreholeGrid.Col = 0 : SoilGrid.Col = 15
        For i = 1 To BoreholeGrid.Rows - 2
            BoreholeGrid.Row = i
            r = 0
            For j = 1 To LskvTable(i, 1)
                SoilGrid.Row = LskvTable(i, j + 1)
                ' For example, layers whose Rc,n values are 0, 0, 25 and 0 fail at the fourth
                ' layer.
                If Val(SoilGrid.Text) > 0 And r = 0 Then
                    r = 1
                End If
                If Val(SoilGrid.Text) = 0 And r = 1 Then
                    Label3.Visible = True
                    Label3.Text = "Скважина " + BoreholeGrid.Text + ". Скалу задавать только нижними слоями."
                    ichec = 0
                    Label13_Click(Label13, New System.EventArgs())
                    Frame7.Visible = False
                    Label3.Visible = True
                    GoTo derr1
                End If
            Next
        Next

        'просадка
        BoreholeGrid.Col = 0 : SoilGrid.Col = 9
        For i = 1 To BoreholeGrid.Rows - 2
            BoreholeGrid.Row = i
            For j = 1 To LskvTable(i, 1)
                SoilGrid.Row = LskvTable(i, j + 1)
                If j = 1 Then slgn = SoilGrid.Text
                ' slgn holds the type of layer 1. Type 9 may be layer 1, or layer 2 only when
                ' layer 1 is also type 9, and never layer 3 or deeper. So types 1 then 9 fail, and
                ' types 9 then 9 pass.
                If (Val(SoilGrid.Text) = 9 And j > 2) Or (j = 2 And Val(slgn) <> 9 And Val(SoilGrid.Text) = 9) Then
                    Label3.Visible = True
                    Label3.Text = "Скважина " + BoreholeGrid.Text + ". Грунт тип 9 задавать верхними слоями в количестве не более 2."
                    ichec = 0
                    Label13_Click(Label13, New System.EventArgs())
                    Frame7.Visible = False
                    Label3.Visible = True
                    GoTo derr1
                End If
            Next
        Next
        ProgressBar.Value = 85
        Label7.Text = "85 %"
        Label7.Refresh()
        ProgressBar.Refresh()
        Frame7.Refresh()
        Label7.Refresh()
        Application.DoEvents()
        Application.DoEvents()


        'проверка задания тек. скважин
        Label3.Visible = False
        ' Each borehole row is selected between Label13_Click and Label14_Click before pris()
        ' runs. The pass stops at the first borehole after which Label3 or Label5 is visible.
        For i = 1 To BoreholeGrid.Rows - 2
            Label13_Click(Label13, New System.EventArgs())
            BoreholeGrid.Row = i
            Label14_Click(Label14, New System.EventArgs())
            Call pris()
            If Label3.Visible = True Then
                ichec = 0
                Label14_Click(Label14, New System.EventArgs())
                Frame7.Visible = False
                Label3.Visible = True
                GoTo derr1
            End If
            If Label5.Visible = True Then
                ichec = 0
                Label14_Click(Label14, New System.EventArgs())
                Frame7.Visible = False
                Label3.Visible = True
                GoTo derr1
            End If
        Next

        ' Label13_Click runs once more after the last borehole has been processed.
        Label13_Click(Label13, New System.EventArgs())

        ProgressBar.Value = 90
        Label7.Text = "90 %"
        Label7.Refresh()
        ProgressBar.Refresh()
        Frame7.Refresh()
        Label7.Refresh()
        Application.DoEvents()
        Application.DoEvents()



        'проверка просадки в скважинах
        BoreholeGrid.Col = 0
        ' Subsidence depth pass. NskvTable(i, 1) gives the number of depths, and NskvTable(i, k +
        ' 1) holds depth k in level units. The depths are multiplied by 1000 to compare them with
        ' the layer thicknesses.
        For i = 1 To BoreholeGrid.Rows - 2
            BoreholeGrid.Row = i
            If NskvTable(i, 1) = 0 Then
            Else
                ii2 = 0
                ii2a = 0
                sdp = 0
                ' For each layer i2, sdp is first advanced to the layer bottom. ii2a still holds
                ' the layer top until it is advanced after the depth loop.
                ii2b2 = LskvTable(i, 1)
                For i2 = 1 To ii2b2
                    i3b2 = 0
                    ii2b1 = 0
                    sdp = sdp + LskvTable(i, i2 + 31)
                    ' Math.Abs makes the loop use the magnitude of the count.
                    For i3 = 1 To Math.Abs(NskvTable(i, 1))
                        ii2 = NskvTable(i, i3 + 1)
                        ' A depth that lies exactly on a layer boundary fails. For example, with
                        ' thicknesses 2000 and 3000, a depth of 2.0 equals sdp of the first layer
                        ' and is rejected.
                        If ii2 * 1000 = ii2a Or ii2 * 1000 = sdp Then
                            Label3.Visible = True
                            'попытка задания просадки на стыке
                            Label3.Text = "Скважина " + BoreholeGrid.Text + ". Глубина " + Format(ii2, "0.0##") + "м по просадке на границе слоев."
                            ichec = 0
                            Label14_Click(Label14, New System.EventArgs())
                            Frame7.Visible = False
                            Label3.Visible = True
                            GoTo derr1
                        ElseIf ii2 * 1000 > ii2a And ii2 * 1000 < sdp Then

                            ' A depth strictly inside a layer must fall in a layer flagged "Да" in
                            ' column 8.
                            SoilGrid.Col = 8 : SoilGrid.Row = LskvTable(i, i2 + 1)
                            If SoilGrid.Text <> "Да" Then
                                Label3.Visible = True
                                Label3.Text = "Скважина " + BoreholeGrid.Text + ". Глубина " + Format(ii2, "0.0##") + "м не в просадочном слое."
                                ichec = 0
                                Label14_Click(Label14, New System.EventArgs())
                                Frame7.Visible = False
                                Label3.Visible = True
                                GoTo derr1
                            End If

                            If ii2 * 1000 - ii2a <= 10 And ii2 * 1000 > ii2a Then
                                i3b2 = 1
                            End If
                            ' ii2b1 is set when some depth lies inside the layer within 10
                            ' thousandths of its bottom.
                            If sdp - ii2 * 1000 <= 10 And sdp > ii2 * 1000 Then
                                ii2b1 = 1
                            End If
                        Else
                            ' Any depth that lies outside the current layer sets both flags. The
                            ' error at the end of the loop can therefore only fire when every
                            ' depth lies inside this layer.
                            i3b2 = 1
                            ii2b1 = 1
                        End If
                    Next
                    ii2a = ii2a + LskvTable(i, i2 + 31)
                    ' For example, in a one-layer borehole of thickness 3000 with the single depth
                    ' 2.5, sdp - 2500 = 500 > 10, so the check fails. A depth of 2.995 leaves
                    ' about 5 and passes.
                    If ii2b1 = 0 Then
                        Label3.Visible = True
                        Label3.Text = "Скважина " + BoreholeGrid.Text + ". Не заданы данные по просадке в конце просадочного слоя."
                        ichec = 0
                        Label14_Click(Label14, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo derr1
                    End If
                Next
            End If
346:
        Next
        ProgressBar.Value = 100
        Label7.Text = "100 %"
        Label7.Refresh()
        ProgressBar.Refresh()
        Frame7.Refresh()
        Label7.Refresh()
        Application.DoEvents()
        Application.DoEvents()
        'проверка просадки в скважинах и грунтовых слоях
        BoreholeGrid.Col = 0
        ' Second subsidence pass. gh is the bottom of layer j and d0 is its top, both summed from
        ' the thicknesses. Every layer flagged "Да" needs at least one depth strictly between d0 /
        ' 1000 and gh / 1000.
        For i = 1 To BoreholeGrid.Rows - 2
            BoreholeGrid.Row = i
            d0 = 0
            gh = 0
            For j = 1 To LskvTable(i, 1)
                SoilGrid.Col = 8 : SoilGrid.Row = LskvTable(i, j + 1)
                gh = gh + LskvTable(i, j + 31)
                If SoilGrid.Text = "Да" Then
                    If NskvTable(i, 1) = 0 Then
                        Label3.Visible = True
                        Label3.Text = "Скважина " + BoreholeGrid.Text + ". Не заданы данные по просадке."
                        ichec = 0
                        Label14_Click(Label14, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo derr1
                    End If
                    ' When no depth matches, the For loop runs to completion and leaves i23 at the
                    ' count + 1. The test below checks for exactly that value.
                    For i23 = 1 To NskvTable(i, 1)
                        'проверка что d0 нахожится в интервале 
                        If NskvTable(i, 1 + i23) > d0 / 1000 And NskvTable(i, i23 + 1) < gh / 1000 Then Exit For
                    Next
5433:
                    ' For example, with thicknesses 2000 and 3000 and layer 2 flagged, the range
                    ' is 2 to 5. Depths 1.0 and 6.0 leave i23 at 3, which equals 2 + 1, so the
                    ' check fails.
                    If i23 = NskvTable(i, 1) + 1 Then
                        Label3.Visible = True
                        Label3.Text = "Скважина " + BoreholeGrid.Text + ". Не заданы данные по просадке."
                        ichec = 0
                        Label14_Click(Label14, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo derr1
                    End If
                End If
                ' The bottom of this layer becomes the top of the next one.
                d0 = gh
            Next
        Next

        ' Only on success are the grid cells restored to the positions saved before the first
        ' pass.
        BoreholeGrid.Row = lchsl1
        BoreholeGrid.Col = lchsl2
        SoilGrid.Row = jd1
        SoilGrid.Col = jd12

        b_contr_skvaj = False

        ' On success, the Label3 message uses black on lime, or yellow when derr holds text.
        Label3.ForeColor = System.Drawing.Color.Black
        Label3.BackColor = System.Drawing.Color.Lime
        Label3.Visible = True
        Label3.Text = "Ошибок не обнаружено."
        If derr <> "" Then
            Label3.BackColor = System.Drawing.Color.Yellow
            Label3.Text = "Ошибок не обнаружено, но есть нарушение требований СП24."
            MsgBox(derr, MsgBoxStyle.Critical, "Нарушение требований СП24")
        End If
        ' ksv chooses which of the two soil grids is shown again.
        If ksv = 1 Then SoilGrid.Visible = True Else SoilGridKn.Visible = True

        PileBaseGrid.Visible = True
        BoreholeGrid.Visible = True
        BoreholeLayerGrid.Visible = True
        ' Text4 becomes "1" only here, after every pass has succeeded.
        Text4.Text = "1"
        ichec = 0
        Label13_Click(Label13, New System.EventArgs())
        Frame7.Visible = False
        Label3.Visible = True
        Exit Sub
1010:
        ' Runtime errors land here. The handler shows a general failure, resets ichec and Frame7,
        ' and then falls through into derr1 so that the hidden grids are shown again.
        MsgBox("Во время проверки возникли ошибки. Возможно выполнен экспорт данных по геологии не по всем таблицам.", MsgBoxStyle.Critical, "Проверка данных")
        ichec = 0
        Label13_Click(Label13, New System.EventArgs())
        Frame7.Visible = False
        Label3.Visible = True
' Shared exit for every hard error and for the error handler. It only restores grid visibility and
' leaves Text4 at "0" and the grid cells where the check stopped.
derr1:
7738:
        If ksv = 1 Then
            SoilGrid.Visible = True
        Else
            SoilGridKn.Visible = True
        End If
        PileBaseGrid.Visible = True
        BoreholeGrid.Visible = True
        BoreholeLayerGrid.Visible = True
        Exit Sub
    End Sub
End Class
