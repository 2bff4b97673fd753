' Dialog in which the user assigns a distinct material, chosen in column 1 of dgv1, to each soil
' element row, and reports the result through the shared istatus flag. Button1 checks the choices
' and sets istatus to 1. Button2 sets it to -1 and closes the form, at once while istatus is 0 and
' only after confirmation while it is 1. Choosing a material paints column 2 with the colour
' stored in list1 at the index of that name in list.
Imports Autodesk.Revit.DB

Public Class zast1
    Dim s0() As String
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim result As Short
        ' At 0 nothing has started, so the form closes without asking; any value other than 0 or 1
        ' leaves it open.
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
        Dim i, j As Short
        Dim namemat As String
        ' Names are collected first so the duplicate check runs only once every row is known to be
        ' filled.
        Dim s(dgv1.RowCount - 1) As String
        For i = 0 To dgv1.RowCount - 1
            namemat = dgv1(1, i).Value
            If namemat = Nothing Then
                MsgBox("Выберите для каждого ИГЭ материал из списка.", vbExclamation, "Материал")
                Exit Sub
            End If
            s(i) = namemat
        Next
        For i = 0 To dgv1.RowCount - 2
            For j = i + 1 To dgv1.RowCount - 1
                If s(i) = s(j) Then
                    MsgBox("Для разных грунтовых элементов задан одинаковый материал " & s(i) & ".", vbExclamation, "Материал")
                    Exit Sub
                End If
            Next
        Next
        istatus = 1
        ' Once istatus is 1 the choices are final, and Button2 then asks before stopping.
        Button1.Enabled = False
        Exit Sub
    End Sub

    Private Sub dgv1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellContentClick

    End Sub

    Private Sub dgv1_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgv1.CellBeginEdit
        If dgv1.CurrentCell.ColumnIndex = 1 Then
            dgv1.ReadOnly = False
        Else
            dgv1.ReadOnly = True
            e.Cancel = True
        End If
    End Sub

    Private Sub dgv1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellClick
        If dgv1.CurrentCell.ColumnIndex = 1 Then
            dgv1.ReadOnly = False
        Else
            dgv1.ReadOnly = True
        End If
    End Sub

    Private Sub dgv1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellEndEdit
    End Sub

    Private Sub dgv1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellValueChanged
        Dim i, j As Short
        Dim s0 As String

        ' Changes made while b_view is False are not recoloured.
        If b_view = False Then Exit Sub
        If dgv1.CurrentCell.ColumnIndex <> 1 Then Exit Sub
        s0 = dgv1.CurrentCell.Value.ToString()
        For i = 0 To list.Count - 1
            If list(i) = s0 Then
                j = dgv1.CurrentCell.RowIndex
                ' An unmatched name leaves the colour unchanged.
                dgv1(2, j).Style.BackColor = System.Drawing.Color.FromArgb(list1(i).Red, list1(i).Green, list1(i).Blue)
                Exit Sub
            End If
        Next
    End Sub

    Private Sub dgv1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellEnter
    End Sub
End Class
