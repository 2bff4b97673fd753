''' <summary>
''' Summary table of the utilisation coefficients of all caps. Form1.P2_Click adds one item to
''' chlb1 and one column to dgv1 per check, after the first column with the cap marks; an item's
''' tick shows or hides its column.
''' </summary>
Public Class koef_table

    Private Sub chlb1_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles chlb1.ItemCheck
        If e.Index + 1 < dgv1.Columns.Count Then dgv1.Columns(e.Index + 1).Visible = (e.NewValue = CheckState.Checked)
    End Sub

    ''' <summary>
    ''' Items added by Form1 come unticked while their columns show, so the ticks are set from the
    ''' columns whenever the form is shown.
    ''' </summary>
    Private Sub koef_table_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Dim i As Integer
        For i = 0 To chlb1.Items.Count - 1
            If i + 1 < dgv1.Columns.Count Then chlb1.SetItemChecked(i, dgv1.Columns(i + 1).Visible)
        Next
    End Sub

    Private Sub koef_table_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Form1.Enabled = True
        If Form1.Text18.Text <> "end" Then
            e.Cancel = True
            Me.Visible = False
            Form1.Activate()
        End If
    End Sub

End Class
