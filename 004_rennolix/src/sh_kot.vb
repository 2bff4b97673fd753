''' <summary>
''' Pits of the scheme of PlanForm: one row of dg1 per pit; PlanForm takes the bottom level from
''' column 7 (RadioButton1) or column 8 (RadioButton2) of each row.
''' </summary>
Public Class sh_kot

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' PlanForm.Timer1 redraws the scheme once.
        PlanForm.Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Unless Form1.Text18 reads "end", closing only hides the form, so the table stays.
    ''' </summary>
    Private Sub sh_kot_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Form1.Text18.Text <> "end" Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub

End Class
