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
