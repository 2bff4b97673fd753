Public Class zast
    ' The pile-cap import form: the level, the insertion point and the rebar choices, then the
    ' progress. Its buttons answer the command through istatus, as zast1's do.
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim result As Short
        If istatus = 0 Then
            istatus = -1
            Me.Close()
            Exit Sub
        End If
        If istatus = 1 Then
            result = MsgBox("Остановить импорт ?", vbQuestion + vbYesNo, "Revit: импорт из ZENMETRO")
            If result = vbYes Then
                istatus = -1
                Me.Close()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' With several levels the command places the caps on the one chosen here.
        If cmb1.Items.Count > 1 And cmb1.SelectedIndex < 0 Then
            MsgBox("Выберите уровень из списка.", vbExclamation, "Уровни")
            Exit Sub
        End If
        istatus = 1
        Button1.Enabled = False
    End Sub
End Class
