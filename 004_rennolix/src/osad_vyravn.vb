''' <summary>
''' Settlement equalisation value (Text6), saved with the project by Form1.
''' </summary>
Public Class osad_vyravn

    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Unless Form1.Text18 reads "end", closing only hides the form, so Text6 keeps its value.
    ''' </summary>
    Private Sub osad_vyravn_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Form1.Text18.Text <> "end" Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub

End Class
