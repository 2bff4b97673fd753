''' <summary>
''' Choice of the Revit export for PlanForm. i_revit: 1 soil mass as blocks ("G"), -1 as prisms
''' ("T"), 2 all caps, 3 a strip cap picked on the scheme; negative 2 and 3 export without the
''' reinforcement. 0 means nothing chosen. PlanForm waits until it is enabled again.
''' </summary>
Public Class revit

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If RadioButton1.Checked Then i_revit = 1
        If RadioButton2.Checked Then i_revit = -1
        If RadioButton3.Checked Then i_revit = 2
        If RadioButton4.Checked Then i_revit = -2
        If RadioButton5.Checked Then i_revit = 3
        If RadioButton6.Checked Then i_revit = -3
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        i_revit = 0
        Me.Close()
    End Sub

    Private Sub revit_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        PlanForm.Enabled = True
        PlanForm.Activate()
    End Sub

End Class
