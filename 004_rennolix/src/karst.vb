''' <summary>
''' Lets the user pick one of nine positions for a karst funnel over the pile field and marks which
''' piles of the selected pile row lie inside the funnel's square contour. Buttons 1 to 9 store the
''' position in i_karst and call karst_, which builds the square from Form1 inputs, fills
''' Form1.Grid1, and then waits on Form1's Timer18 before closing. Activated loads the diameter,
''' distance, options and the nine check boxes from shared state (skarst, b_karst_ch, i_skarst), and
''' FormClosing writes them back. When i_trans_karst is set, Timer1 replays a position without
''' saving any settings.
''' </summary>
Public Class karst
    ''' <summary>
    ''' Position 1 to 9, read row by row: 1/4/7 is the left column, 2/5/8 the centre and 3/6/9 the
    ''' right; 1 to 3 is the top row, 4 to 6 the middle and 7 to 9 the bottom.
    ''' </summary>
    Dim i_karst As Short = 0
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        i_karst = 1
        Call karst_()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        i_karst = 2
        Call karst_()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        i_karst = 3
        Call karst_()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        i_karst = 4
        Call karst_()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        i_karst = 5
        Call karst_()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        i_karst = 6
        Call karst_()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        i_karst = 7
        Call karst_()

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        i_karst = 8
        Call karst_()

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        i_karst = 9
        Call karst_()
    End Sub
    ''' <summary>
    ''' Computes the bounds xp1..xp2 and yp2..yp1 of the funnel square for i_karst and writes each
    ''' pile's coordinates, or "-" for a pile inside the square, into Grid1. If i_karst is outside 1
    ''' to 9, every bound stays 0, so every pile fails the inside test and is listed.
    ''' </summary>
    Private Sub karst_()
        Dim k As Short
        Dim xp1 As Single, xp2 As Single, yp1 As Single, yp2 As Single

        Form1.Grid1.Visible = False
        ' Row 0 is the header, so the loop below fills rows 1 to pile count.
        Form1.Grid1.Rows = Val(Form1._Text2_0.Text) + 1
        Dim llu As Single = Val(Form1._Text2_6.Text)
        Dim lil As Single = Val(Form1._Text2_5.Text)
        ' Side of the square is diameter plus twice the minimum distance plus twice Text2_3; for
        ' example 3 + 2*0.5 + 2*0.4 = 4.8.
        Dim likb As Single = Val(DiameterTextBox.Text) + Val(MinDistanceTextBox.Text) * 2 + Val(Form1._Text2_3.Text) * 2
        Dim xinb As Single = Val(Form1._Text2_12.Text) - Val(Form1._Text2_3.Text) / 2
        Dim yinb As Single = Val(Form1._Text2_11.Text) - Val(Form1._Text2_3.Text) / 2

        'Левые угла
        If i_karst = 1 Or i_karst = 4 Or i_karst = 7 Then
            ' Left column: the square starts xinb in from the left edge -llu/2, and xinb is added
            ' to its width. With llu=20, xinb=1 and likb=4.8, the range is xp1=-9 to xp2=-3.2.
            xp1 = -llu / 2 + xinb
            xp2 = xp1 + likb + xinb
        End If
        If i_karst = 2 Or i_karst = 5 Or i_karst = 8 Then
            ' Centre column: the square is symmetric about x=0 with width likb and no offset.
            xp1 = -likb / 2
            xp2 = likb / 2
        End If
        If i_karst = 3 Or i_karst = 6 Or i_karst = 9 Then
            ' Right column mirrors the left one about x=0.
            xp2 = llu / 2 - xinb
            xp1 = xp2 - likb - xinb
        End If
        If i_karst = 1 Or i_karst = 2 Or i_karst = 3 Then
            ' Top row: y grows upward, so yp1 is the upper bound and yp2 the lower one. With
            ' lil=12, yinb=1 and likb=4.8, yp1=5 and yp2=-0.8.
            yp1 = lil / 2 - yinb
            yp2 = yp1 - likb - yinb
        End If
        If i_karst = 4 Or i_karst = 5 Or i_karst = 6 Then
            ' Middle row: symmetric about y=0.
            yp2 = -likb / 2
            yp1 = likb / 2
        End If

        If i_karst = 7 Or i_karst = 8 Or i_karst = 9 Then
            ' Bottom row mirrors the top one about y=0.
            yp2 = -lil / 2 + yinb
            yp1 = yp2 + likb + yinb
        End If
        ' The selected PileGrid row picks the srosk row; within it, pile k keeps x in column 2k
        ' and y in column 2k+1.
        Dim nc As Short = Form1.PileGrid.Row
        For k = 1 To Form1.Grid1.Rows - 1
            Form1.Grid1.Row = k
            'Присукутсвие свай в контуре карстовой деформации
            If Val(srosk(nc, k * 2)) <= xp1 Or Val(srosk(nc, k * 2)) >= xp2 Then
                Form1.Grid1.Col = 0
                Form1.Grid1.Text = srosk(nc, k * 2)
                Form1.Grid1.Col = 1
                Form1.Grid1.Text = srosk(nc, (k * 2) + 1)
            Else
                ' Inside the x band, the pile is still listed if it falls outside the y band; only
                ' a pile inside both bands is blanked with "-".
                If Val(srosk(nc, (k * 2) + 1)) <= yp2 Or Val(srosk(nc, (k * 2) + 1)) >= yp1 Then
                    Form1.Grid1.Col = 1
                    Form1.Grid1.Text = srosk(nc, (k * 2) + 1)
                    Form1.Grid1.Col = 0
                    Form1.Grid1.Text = srosk(nc, k * 2)
                Else
                    Form1.Grid1.Col = 0
                    Form1.Grid1.Text = "-"
                    Form1.Grid1.Col = 1
                    Form1.Grid1.Text = "-"
                End If
            End If
        Next k
        ' Hands Form1's Timer18 the code 12 and pumps messages until its handler changes
        ' Timer18Index; the UI stays responsive, but the loop runs for as long as the index stays
        ' 12.
        Timer18Index = 12
        Form1.Timer18.Enabled = True
        Do While Timer18Index = 12
            Application.DoEvents()
        Loop
        ' A replayed position keeps the form open and clears the flag; a normal click closes the
        ' form, which saves the settings in FormClosing.
        If i_trans_karst Then
            i_trans_karst = 0
            Exit Sub
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' Replaces the first comma with a dot, because Val only accepts a dot as the decimal
    ''' separator; "2,5" becomes "2.5". Assigning Text raises this handler again, so any further
    ''' commas are handled one per pass. The caret then moves to the end.
    ''' </summary>
    Private Sub DiameterTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DiameterTextBox.TextChanged
        If Not b_act_karst Then Exit Sub
        Dim n As Short = 0

        n = InStr(DiameterTextBox.Text, ",")
        If n < 1 Then Exit Sub

        DiameterTextBox.Text = Strings.Left(DiameterTextBox.Text, n - 1) & "." & Strings.Right(DiameterTextBox.Text, Len(DiameterTextBox.Text) - n)
        DiameterTextBox.SelectionStart = Len(DiameterTextBox.Text)
        DiameterTextBox.SelectionLength = 0
    End Sub

    Private Sub karst_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim n As Short
        Dim a As String
        ' Set first so the change handlers react from now on.
        b_act_karst = True
        ' Val reads only the leading number of the stored text, which FormClosing follows with a
        ' description. "0.0##" shows 2 as "2.0" and 2.3456 as "2.346".
        DiameterTextBox.Text = Format(Val(Form1.m_karst_d.Text), "0.0##")
        MinDistanceTextBox.Text = Format(Val(Form1.m_karst_r.Text), "0.0##")
        ' Only true values are applied; checking one radio button clears the other in the group.
        If b_karst_ch(0) Then AllCapsRadio.Checked = True
        If b_karst_ch(1) Then
            RockCapsRadio.Checked = True
        End If

        If b_karst_ch(2) Then
            RockCylinderCheck.Checked = True
        Else
            RockCylinderCheck.Checked = False
        End If
        ' While a replay is pending, the check boxes and combo box keep their current state.
        If i_trans_karst <> 0 Then
            Exit Sub
        End If
        ' skarst holds one character per position, and any nonzero digit at place n checks box n.
        ' Mid returns "" past the end, and Val("") is 0, so a short string leaves the rest
        ' unchecked.
        For n = 1 To 9

            a = Mid(skarst, n, 1)
            Select Case n
                Case 1
                    If Val(a) Then
                        UpperLeftCheck.Checked = True
                    Else
                        UpperLeftCheck.Checked = False
                    End If
                Case 2
                    If Val(a) Then
                        TopEdgeCheck.Checked = True
                    Else
                        TopEdgeCheck.Checked = False
                    End If
                Case 3
                    If Val(a) Then
                        UpperRightCheck.Checked = True
                    Else
                        UpperRightCheck.Checked = False
                    End If
                Case 4
                    If Val(a) Then
                        LeftEdgeCheck.Checked = True
                    Else
                        LeftEdgeCheck.Checked = False
                    End If
                Case 5
                    If Val(a) Then
                        CenterCheck.Checked = True
                    Else
                        CenterCheck.Checked = False
                    End If
                Case 6
                    If Val(a) Then
                        RightEdgeCheck.Checked = True
                    Else
                        RightEdgeCheck.Checked = False
                    End If
                Case 7
                    If Val(a) Then
                        LowerLeftCheck.Checked = True
                    Else
                        LowerLeftCheck.Checked = False
                    End If
                Case 8
                    If Val(a) Then
                        BottomEdgeCheck.Checked = True
                    Else
                        BottomEdgeCheck.Checked = False
                    End If
                Case 9
                    If Val(a) Then
                        LowerRightCheck.Checked = True
                    Else
                        LowerRightCheck.Checked = False
                    End If
            End Select
        Next n
        ' The same rule as in RockCylinderCheck_CheckedChanged, applied once on load.
        If RockCylinderCheck.Checked And os.Check2.Checked = False Then
            Label3.Visible = True
        Else
            Label3.Visible = False
        End If
        ComboBox1.SelectedIndex = i_skarst
    End Sub

    Private Sub karst_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim n As Short = -1
        ' A replay skips saving and goes straight to the hide-or-close step.
        If i_trans_karst <> 0 Then GoTo rt
        ' The number is stored with a text suffix; readers recover it with Val.
        Form1.m_karst_d.Text = DiameterTextBox.Text & " - Диаметр карстовой воронки, м"
        Form1.m_karst_r.Text = MinDistanceTextBox.Text & " - Минимальное расстояние от края свая до границы участка, м"
        ' Rebuilds skarst as nine characters: digit n for a checked box, "0" otherwise. n ends as
        ' the zero-based index of the last checked box; with boxes 2 and 5 checked, skarst is
        ' "020050000" and n is 4.
        skarst = ""
        If UpperLeftCheck.Checked = True Then
            skarst &= "1"
            n = 0
        Else
            skarst &= "0"
        End If
        If TopEdgeCheck.Checked = True Then
            skarst &= "2"
            n = 1
        Else
            skarst &= "0"
        End If
        If UpperRightCheck.Checked = True Then
            skarst &= "3"
            n = 2
        Else
            skarst &= "0"
        End If
        If LeftEdgeCheck.Checked = True Then
            skarst &= "4"
            n = 3
        Else
            skarst &= "0"
        End If
        If CenterCheck.Checked = True Then
            skarst &= "5"
            n = 4
        Else
            skarst &= "0"
        End If
        If RightEdgeCheck.Checked = True Then
            skarst &= "6"
            n = 5
        Else
            skarst &= "0"
        End If
        If LowerLeftCheck.Checked = True Then
            skarst &= "7"
            n = 6
        Else
            skarst &= "0"
        End If
        If BottomEdgeCheck.Checked = True Then
            skarst &= "8"
            n = 7
        Else
            skarst &= "0"
        End If
        If LowerRightCheck.Checked = True Then
            skarst &= "9"
            n = 8
        Else
            skarst &= "0"
        End If
        ' With no position checked, the form refuses to close.
        If n = -1 Then
            MsgBox("Внимание! Не выбран вариант для расчета.", MsgBoxStyle.Information, "Предупреждение")
            e.Cancel = True
            Exit Sub
        End If
        i_skarst = ComboBox1.SelectedIndex
        ' If the combo points at an unchecked position, the last checked one is used instead; in
        ' the example above, index 0 reads "0", so i_skarst becomes 4.
        If Val(Mid(skarst, i_skarst + 1, 1)) = 0 Then i_skarst = n
        If AllCapsRadio.Checked Then
            b_karst_ch(0) = True
        Else
            b_karst_ch(0) = False
        End If
        If RockCapsRadio.Checked Then
            b_karst_ch(1) = True
        Else
            b_karst_ch(1) = False
        End If
        If RockCylinderCheck.Checked Then
            b_karst_ch(2) = True
        Else
            b_karst_ch(2) = False
        End If
rt:
        ' Unless Form1.Text18 reads "end", the close is cancelled and the form is only hidden for
        ' reuse. Form1 is re-enabled, and Timer18 receives code 13.
        Me.Visible = False
        If Form1.Text18.Text <> "end" Then
            e.Cancel = True
            If Not b_karst_act Then Form1.Activate()

            Form1.Enabled = True
            Timer18Index = 13
            Form1.Timer18.Enabled = True
        End If
    End Sub

    Private Sub MinDistanceTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinDistanceTextBox.TextChanged
        If Not b_act_karst Then Exit Sub
        Dim n As Short = 0

        n = InStr(MinDistanceTextBox.Text, ",")
        If n < 1 Then Exit Sub

        MinDistanceTextBox.Text = Strings.Left(MinDistanceTextBox.Text, n - 1) & "." & Strings.Right(MinDistanceTextBox.Text, Len(MinDistanceTextBox.Text) - n)
        MinDistanceTextBox.SelectionStart = Len(MinDistanceTextBox.Text)
        MinDistanceTextBox.SelectionLength = 0
    End Sub



    ''' <summary>
    ''' Checks all nine positions.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        UpperLeftCheck.Checked = True
        TopEdgeCheck.Checked = True
        UpperRightCheck.Checked = True
        LeftEdgeCheck.Checked = True
        CenterCheck.Checked = True
        RightEdgeCheck.Checked = True
        LowerLeftCheck.Checked = True
        BottomEdgeCheck.Checked = True
        LowerRightCheck.Checked = True
    End Sub

    ''' <summary>
    ''' Clears all nine positions.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        UpperLeftCheck.Checked = False
        TopEdgeCheck.Checked = False
        UpperRightCheck.Checked = False
        LeftEdgeCheck.Checked = False
        CenterCheck.Checked = False
        RightEdgeCheck.Checked = False
        LowerLeftCheck.Checked = False
        BottomEdgeCheck.Checked = False
        LowerRightCheck.Checked = False
    End Sub

    ''' <summary>
    ''' One-shot: disables itself, refreshes both boxes from Form1, and replays the pending position
    ''' through karst_. The flag is cleared in both cases.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        DiameterTextBox.Text = Format(Val(Form1.m_karst_d.Text), "0.0##")
        MinDistanceTextBox.Text = Format(Val(Form1.m_karst_r.Text), "0.0##")
        If i_trans_karst <> 0 Then
            i_karst = i_trans_karst
            karst_()
        End If

        i_trans_karst = 0
    End Sub

    ''' <summary>
    ''' Whole-cap mode makes the rock-cylinder option unavailable.
    ''' </summary>
    Private Sub AllCapsRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllCapsRadio.CheckedChanged
        If Not b_act_karst Then Exit Sub
        If AllCapsRadio.Checked Then
            RockCylinderCheck.Enabled = False
        Else
            RockCylinderCheck.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Rock-cap mode is the only one in which the rock-cylinder option is enabled.
    ''' </summary>
    Private Sub RockCapsRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RockCapsRadio.CheckedChanged
        If Not b_act_karst Then Exit Sub
        If RockCapsRadio.Checked Then
            RockCylinderCheck.Enabled = True
        Else
            RockCylinderCheck.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Label3 is shown only when the rock cylinder is checked and os.Check2 is not.
    ''' </summary>
    Private Sub RockCylinderCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RockCylinderCheck.CheckedChanged
        If Not b_act_karst Then Exit Sub
        If RockCylinderCheck.Checked And os.Check2.Checked = False Then
            Label3.Visible = True
        Else
            Label3.Visible = False
        End If
    End Sub
End Class
