''' <summary>
''' Sets the shared ib_nmax to 1 or 2 from its two buttons and closes; closing without a choice
''' turns 0 into -1 and reactivates Form1.
''' </summary>
Public Class Nmax_min
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        ib_nmax = 1
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ib_nmax = 2
        Me.Close()
    End Sub

    Private Sub Nmax_min_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Form1.Activate()
        If ib_nmax = 0 Then ib_nmax = -1
    End Sub
End Class
