''' <summary>
''' Base points of the scheme of PlanForm: column 0 the number, 1 and 2 the coordinates X and Y in
''' mm, 3 whether the point is drawn. The last row is kept empty (Rows = 2 means no point).
''' </summary>
Public Class sh_bt

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' PlanForm.Timer1 redraws the scheme once.
        PlanForm.Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Unless Form1.Text18 reads "end", closing only hides the form, so the table stays.
    ''' </summary>
    Private Sub sh_bt_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Form1.Text18.Text <> "end" Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub

End Class
