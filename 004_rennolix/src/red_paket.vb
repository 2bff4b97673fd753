''' <summary>
''' Choice of the negative-friction mode that PileCapacityForm.Timer2 replays: index 0 to 3 are
''' the four menu items argreg, rgeg54, argreg1 and argreg2, index 4 the item checked now.
''' </summary>
Public Class red_paket

    Private Sub red_paket_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If ComboBox1.SelectedIndex < 0 Then ComboBox1.SelectedIndex = 4
    End Sub

    ''' <summary>
    ''' b_red makes the next tick of PileCapacityForm.Timer2 replay the chosen item instead of
    ''' opening the help.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If ComboBox1.SelectedIndex < 0 Then Exit Sub
        b_red = True
        PileCapacityForm.Timer2.Enabled = True
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The form is only hidden, so Timer2 still finds the chosen index after it closes.
    ''' </summary>
    Private Sub red_paket_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Form1.Text18.Text <> "end" Then
            e.Cancel = True
            Me.Visible = False
            PileCapacityForm.Enabled = True
            PileCapacityForm.Activate()
        End If
    End Sub

End Class
