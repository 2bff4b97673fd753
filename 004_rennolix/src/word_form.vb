''' <summary>
''' Settings of the Word report: Form1 (m_wrd_Click) lists the cap marks in chlist1 and shows the
''' form; the title fields TextBox1-16 and Label8/Label9 are saved with the project by Form1.
''' </summary>
Public Class word_form

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Form1 disables itself while the form is open. Unless Form1.Text18 reads "end", closing
    ''' only hides the form, so the title fields stay.
    ''' </summary>
    Private Sub word_form_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Form1.Enabled = True
        If Form1.Text18.Text <> "end" Then
            e.Cancel = True
            Me.Visible = False
            Form1.Activate()
        End If
    End Sub

End Class
