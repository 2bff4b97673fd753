''' <summary>
''' Opened from BoreholeForm.Command1, which disables BoreholeForm until this form closes.
''' </summary>
Public Class Form_3

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Form_3_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        BoreholeForm.Enabled = True
        BoreholeForm.Activate()
    End Sub

End Class
