''' <summary>
''' Dialog that lists every row of the sh_f grid in dgv1 and shows whether a row of sh_skv lies
''' within the radius in TextBox1 of that row's computed point. Positions are base coordinates from
''' sh_bt plus offsets from sh_f or sh_skv, so all three grids are read by moving their current Row
''' and Col. When the dialog ends, control goes back to PlanForm, and i_trans_plan tells its Timer3
''' what to do: 0 for a plain close, 1 from Button1, 2 from Button2. The radius is kept in
''' s_public_plan_skv_tb1 between openings.
''' </summary>
Public Class plan_skv
    ''' <summary>
    ''' Stays False while Load restores the saved radius, so that assignment does not enable
    ''' Button4.
    ''' </summary>
    Dim b_tb1 As Boolean = False
    ''' <summary>
    ''' True while code fills or ticks the table; dgv1_CellClick ignores clicks then.
    ''' </summary>
    Dim b_jd As Boolean = False
    Dim b_act As Boolean = False

    Private Sub plan_skv_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        b_act = True
    End Sub

    Private Sub plan_skv_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        PlanForm.Enabled = True
        PlanForm.Activate()
        ' Load set i_trans_plan to 0, so the timer starts only after Button1 or Button2 changed
        ' it.
        If i_trans_plan <> 0 Then PlanForm.Timer3.Enabled = True
        s_public_plan_skv_tb1 = TextBox1.Text
    End Sub

    Private Sub plan_skv_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        i_trans_plan = 0
        TextBox1.Text = s_public_plan_skv_tb1
        ob_tab()
        ' Set only after the first build, so later edits of the radius unlock Button4.
        b_tb1 = True
        If lrabzonex1 = -1 Or IsNothing(lrabzonex1) Then Label2.Visible = False
    End Sub

    Private Sub ob_tab()
        Dim i_ostkv, i_ostbt, i_ost, i, j, b As Int16
        Dim ib, jb, l1, lfxx, lfyy, lrmin As Integer
        Dim a_tek As Single
        Dim s_sxf As String

        ' Reading cells moves each grid's current Row, so the starting rows are saved here and
        ' restored at the end.
        i_ost = sh_f.MS1.Row
        i_ostkv = sh_skv.MS1.Row
        i_ostbt = sh_bt.MS1.Row

        b_jd = True
        dgv1.RowCount = sh_f.MS1.Rows - 1
        For i = 1 To sh_f.MS1.Rows - 1
            sh_f.MS1.Row = i
            sh_f.MS1.Col = 0
            dgv1(0, i - 1).Value = sh_f.MS1.Text
            sh_f.MS1.Col = 1
            ' Column 1 holds a sh_bt row number; 0 means no base position, so the row cannot be
            ' matched and its tick cell is locked.
            If Val(sh_f.MS1.Text) = 0 Then
                dgv1(1, i - 1).Value = "не отображается на схеме"
                dgv1(2, i - 1).ReadOnly = True
            Else
                sh_bt.MS1.Row = Val(sh_f.MS1.Text)
                sh_bt.MS1.Col = 1
                CenterX = Val(sh_bt.MS1.Text)
                sh_bt.MS1.Col = 2
                CenterY = Val(sh_bt.MS1.Text)
                sh_bt.MS1.Col = 4
                b = 0
                ' Only a nonzero column 4 sends the point through ugol_povorot, with its value in
                ' AngleNaL.
                If Val(sh_bt.MS1.Text) <> 0 Then
                    b = 1
                    AngleNaL = Val(sh_bt.MS1.Text)
                End If
                ' координаты центра подошвы
                If b = 1 Then
                    sh_f.MS1.Col = 2
                    lfxx = Val(sh_f.MS1.Text)
                    sh_f.MS1.Col = 3
                    lfyy = Val(sh_f.MS1.Text)

                    ' The absolute point goes into iparr(0), ugol_povorot runs with BugpFlag and
                    ' BugpyFlag set, and iparr(0) is read back as the point.
                    iparr(0).X = lfxx + CenterX
                    iparr(0).Y = lfyy + CenterY
                    BugpCount = 4
                    BugpFlag = True : BugpyFlag = True
                    Call ugol_povorot()
                    BugpyFlag = False

                    lfxx = iparr(0).X : lfyy = iparr(0).Y
                Else
                    sh_f.MS1.Col = 2
                    lfxx = CenterX + Val(sh_f.MS1.Text)
                    sh_f.MS1.Col = 3
                    lfyy = CenterY + Val(sh_f.MS1.Text)
                End If

                s_sxf = ""
                For j = 1 To sh_skv.MS1.Rows - 1
                    sh_skv.MS1.Row = j
                    sh_skv.MS1.Col = 1
                    ' Each sh_skv row likewise names a sh_bt row for its base point and adds its
                    ' own offsets.
                    sh_bt.MS1.Row = Val(sh_skv.MS1.Text)
                    sh_bt.MS1.Col = 1
                    ib = Val(sh_bt.MS1.Text)
                    sh_bt.MS1.Col = 2
                    jb = Val(sh_bt.MS1.Text)
                    ' координаты
                    sh_skv.MS1.Col = 2 : ib = ib + Val(sh_skv.MS1.Text)
                    sh_skv.MS1.Col = 3 : jb = jb + Val(sh_skv.MS1.Text)

                    ' искомое расстояние
                    l1 = Math.Sqrt((Math.Abs(ib - lfxx)) ^ 2 + (Math.Abs(jb - lfyy)) ^ 2)
                    ' l1 is an Integer, so the root is rounded: offsets 3 and 4 give 5. A name is
                    ' stored only when a new minimum is within the radius, so s_sxf ends as the
                    ' nearest row's name or empty; distances 12 then 7 with radius 10 give the
                    ' second name, with radius 5 none.
                    If j = 1 Or lrmin > l1 Then
                        lrmin = l1
                        If lrmin <= Val(TextBox1.Text) Then
                            sh_skv.MS1.Col = 0
                            s_sxf = sh_skv.MS1.Text
                        End If
                    End If
                Next

                ' Unmatched rows turn salmon and become tickable; Button3 finds them by this
                ' colour.
                If s_sxf = "" Then
                    dgv1(1, i - 1).Value = s_sxf
                    dgv1(0, i - 1).Style.BackColor = Drawing.Color.LightSalmon
                    dgv1(1, i - 1).Style.BackColor = Drawing.Color.LightSalmon
                    dgv1(2, i - 1).Style.BackColor = Drawing.Color.LightSalmon
                    dgv1(2, i - 1).ReadOnly = False
                End If
                ' Matched rows turn green and are locked; dgv1_CellClick warns on this colour.
                If s_sxf <> "" Then
                    dgv1(1, i - 1).Value = s_sxf
                    dgv1(0, i - 1).Style.BackColor = Drawing.Color.PaleGreen
                    dgv1(1, i - 1).Style.BackColor = Drawing.Color.PaleGreen
                    dgv1(2, i - 1).Style.BackColor = Drawing.Color.PaleGreen
                    dgv1(2, i - 1).ReadOnly = True
                End If
            End If
            dgv1(1, i - 1).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        ' A saved row is restored only if it is still a data row.
        If i_ost > 0 And i_ost <= sh_f.MS1.Rows - 1 Then sh_f.MS1.Row = i_ost
        If i_ostkv > 0 And i_ostkv <= sh_skv.MS1.Rows - 1 Then sh_skv.MS1.Row = i_ostkv
        If i_ostbt > 0 And i_ostbt <= sh_bt.MS1.Rows - 1 Then sh_bt.MS1.Row = i_ostbt

        b_jd = False
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        If b_tb1 = True Then Button4.Enabled = True
    End Sub

    ''' <summary>
    ''' Rebuilds with the current radius; the button stays off until the radius changes again.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ob_tab()
        Me.Button4.Enabled = False
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Ticks every row that found no match within the radius.
        b_jd = True
        For i As Int16 = 0 To dgv1.RowCount - 1
            If dgv1(2, i).Style.BackColor = Drawing.Color.LightSalmon Then dgv1(2, i).Value = True
        Next
        b_jd = False
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        i_trans_plan = 1
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim iz As Int16

        ' At least one ticked row is needed before confirming.
        For i As Int16 = 0 To dgv1.RowCount - 1
            If dgv1(2, i).Value = True Then GoTo l1
        Next
        MsgBox("Необходимо выбрать ростверки.", vbExclamation, "Искусственные скважины") : Exit Sub
l1:
        iz = MsgBox("Внимание ! Будет запущен процесс создания искусственных скважин под подошвой ростверков, отмеченных в таблице. Запустить процесс ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Искусственные скважины")
        If iz = MsgBoxResult.No Then Exit Sub

        i_trans_plan = 2
        ' The form is only hidden, so FormClosing does not run; PlanForm is re-enabled and its
        ' timer started here with value 2.
        Me.Visible = False
        PlanForm.Enabled = True : PlanForm.Activate()
        PlanForm.Timer3.Enabled = True
    End Sub

    Private Sub dgv1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellClick
        ' Skips clicks made while code fills the table or before activation.
        If b_jd = True Or b_act = False Then Exit Sub
        If e.ColumnIndex <> 2 Or e.RowIndex < 0 Then Exit Sub

        b_jd = True
        ' Green and not-shown rows are read-only, so the click only explains why the tick is
        ' refused.
        If dgv1(2, e.RowIndex).Style.BackColor = Drawing.Color.PaleGreen Then _
            MsgBox("У данного ростверка уже есть скважина под подошвой.", vbExclamation, "Сообщение")
        If dgv1(1, e.RowIndex).Value = "не отображается на схеме" Then _
            MsgBox("Доступно только для ростверков, отображаемых на схеме", vbExclamation, "Сообщение")
        b_jd = False
    End Sub
End Class
