''' <summary>
''' Opened from BoreholeForm (Label31).
''' </summary>
Public Class vyg

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
