''' <summary>
''' Licence agreement. Accepting it closes the window and gives the main window back; declining
''' ends the program. The agreement text itself is not part of the sources.
''' </summary>
Public Class sogl

    Private Sub sogl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RichTextBox1.Text = "Лицензионное соглашение" & vbCrLf & vbCrLf & "(текст соглашения)"
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        End
    End Sub

    ''' <summary>
    ''' Form1 disables itself before showing the agreement.
    ''' </summary>
    Private Sub sogl_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Form1.Enabled = True
        Form1.Activate()
    End Sub

End Class
