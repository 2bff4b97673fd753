''' <summary>
''' Boreholes (MS1) and static sounding points (MS4) placed on the scheme of PlanForm: column 0 the
''' name, 1 the base point, 2 and 3 the offsets X and Y in mm. PlanForm adds the rows.
''' </summary>
Public Class sh_skv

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
