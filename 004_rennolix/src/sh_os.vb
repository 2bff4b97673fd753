''' <summary>
''' Axes of the scheme of PlanForm: column 0 the name, 1 the base point, 2 the offset, 3 the
''' direction; the last row is kept empty. List1-8 keep the axis lists that Form1 saves with the
''' project.
''' </summary>
Public Class sh_os

    ''' <summary>
    ''' Unless Form1.Text18 reads "end", closing only hides the form, so the tables stay.
    ''' </summary>
    Private Sub sh_os_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Form1.Text18.Text <> "end" Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub

End Class
