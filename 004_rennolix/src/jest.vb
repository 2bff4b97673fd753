''' <summary>
''' Stiffness settings (Text1, Option1-8, Check1-5), saved with the project by Form1.
''' </summary>
Public Class jest

    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Unless Form1.Text18 reads "end", closing only hides the form, so the settings stay.
    ''' </summary>
    Private Sub jest_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Form1.Text18.Text <> "end" Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub

End Class
