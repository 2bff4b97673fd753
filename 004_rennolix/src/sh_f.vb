''' <summary>
''' Caps placed on the scheme of PlanForm: one row per cap, column 0 the mark ("*" = not drawn),
''' 1 the base point (0 = not placed), 2 and 3 the offsets X and Y in mm. PlanForm, plan_skv,
''' table_k, fact_m and Form1 fill and read it; PlanForm's ToolStripButton4 shows it.
''' </summary>
Public Class sh_f

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' PlanForm.Timer1 redraws the scheme once.
        PlanForm.Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Adds a row, one placing of a cap: its mark, base point and offsets are asked in turn.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        sh_bt.add_placed(MS1, AddressOf ask)
    End Sub

    ''' <summary>
    ''' Double-click edits a cell of columns 0 to 3.
    ''' </summary>
    Private Sub MS1_DblClick(sender As Object, e As EventArgs) Handles MS1.DblClick
        sh_bt.edit_placed(MS1, AddressOf ask)
    End Sub

    ''' <summary>
    ''' Asks the value of a column: 0 the mark of a cap of the project, 1 its base point (sh_bt),
    ''' 2 and 3 the offsets in mm; "" when cancelled.
    ''' </summary>
    Private Function ask(ByVal c As Short, ByVal s0 As String) As String
        Dim s1 As String
        Dim i As Short
        Select Case c
            Case 0
                s1 = InputBox("Задайте марку ростверка:", "Ростверки на схеме", s0)
                If s1 = "" Then Return ""
                ' The plan finds the cap by its mark in sros.
                For i = 1 To Form1.PileGrid.Rows - 1
                    If sros(i, 1) = s1 Then Return s1
                Next
                MsgBox("Ростверк марки " & s1 & " не задан!", MsgBoxStyle.Critical, "Ростверки на схеме")
                Return ""
            Case 1
                Return sh_bt.ask_point("Ростверки на схеме", s0, True)
            Case 2, 3
                Return sh_bt.ask_offset(c, "центра ростверка", "Ростверки на схеме", s0)
        End Select
        Return ""
    End Function

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Cdia1Color.Color = Button2.BackColor
        If Cdia1Color.ShowDialog() = DialogResult.OK Then Button2.BackColor = Cdia1Color.Color
    End Sub

    ''' <summary>
    ''' Unless Form1.Text18 reads "end", closing only hides the form, so the table stays.
    ''' </summary>
    Private Sub sh_f_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Form1.Text18.Text <> "end" Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub

End Class
