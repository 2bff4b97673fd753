''' <summary>
''' Input of the temperature coefficient calculation (frozen soils), opened from the menu of
''' PileCapacityForm; its fields are saved with the project by Form1.
''' </summary>
Public Class r_temp

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Unless Form1.Text18 reads "end", closing only hides the form, so the input stays.
    ''' </summary>
    Private Sub r_temp_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Form1.Text18.Text <> "end" Then
            e.Cancel = True
            Me.Visible = False
            PileCapacityForm.Activate()
        End If
    End Sub

End Class
