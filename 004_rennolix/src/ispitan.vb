''' <summary>
''' Number of pile tests: dgv1 gets its columns from Module1.ConfigureTestGrid; the options and
''' the table are saved with the project by Form1.
''' </summary>
Public Class ispitan

    ''' <summary>
    ''' Unless Form1.Text18 reads "end", closing only hides the form, so the table stays.
    ''' </summary>
    Private Sub ispitan_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Form1.Enabled = True
        If Form1.Text18.Text <> "end" Then
            e.Cancel = True
            Me.Visible = False
            Form1.Activate()
        End If
    End Sub

End Class
