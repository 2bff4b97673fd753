''' <summary>
''' Boreholes (MS1) and static sounding points (MS4) placed on the scheme of PlanForm: column 0 the
''' name, 1 the base point, 2 and 3 the offsets X and Y in mm. PlanForm adds the rows.
''' </summary>
Public Class sh_skv

    ''' <summary>
    ''' Adds a row of MS1, a borehole on the plan: its name, base point and offsets are asked in
    ''' turn.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        sh_bt.add_placed(MS1, AddressOf ask)
    End Sub

    ''' <summary>
    ''' The borehole of the current row is placed by a click on the plan (i_trans_plan 3: PlanForm's
    ''' Timer3 sets the cross cursor, its click writes the offsets and shows this form again).
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If MS1.Row < 1 Then
            MsgBox("Выберите скважину в таблице.", MsgBoxStyle.Information, "Скважины на схеме")
            Exit Sub
        End If
        i_row_skv = MS1.Row
        i_trans_plan = 3
        Me.Visible = False
        PlanForm.Activate()
        PlanForm.Timer3.Enabled = True
    End Sub

    ''' <summary>
    ''' Double-click edits a cell of columns 0 to 3 of MS1.
    ''' </summary>
    Private Sub MS1_DblClick(sender As Object, e As EventArgs) Handles MS1.DblClick
        sh_bt.edit_placed(MS1, AddressOf ask)
    End Sub

    ''' <summary>
    ''' Asks the value of a column: 0 the name of a borehole of BoreholeForm, 1 its base point
    ''' (sh_bt), 2 and 3 the offsets in mm; "" when cancelled.
    ''' </summary>
    Private Function ask(ByVal c As Short, ByVal s0 As String) As String
        Dim s1 As String
        Dim i As Short
        Select Case c
            Case 0
                s1 = InputBox("Задайте номер или имя скважины:", "Скважины на схеме", s0)
                If s1 = "" Then Return ""
                ' The plan takes the layers of the borehole of that name; the last row is empty.
                For i = 1 To BoreholeForm.BoreholeGrid.Rows - 2
                    If BoreholeForm.BoreholeGrid.TextMatrix(i, 0) = s1 Then Return s1
                Next
                MsgBox("Скважина " & s1 & " не задана!", MsgBoxStyle.Critical, "Скважины на схеме")
                Return ""
            Case 1
                Return sh_bt.ask_point("Скважины на схеме", s0, False)
            Case 2, 3
                Return sh_bt.ask_offset(c, "скважины", "Скважины на схеме", s0)
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Unless Form1.Text18 reads "end", closing only hides the form, so the tables stay.
    ''' </summary>
    Private Sub sh_skv_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Form1.Text18.Text <> "end" Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub

End Class
