' Declares part of a form with label, combo box and scale menu-item fields, and turns the back
' color of a label in another form's control array into a quoted color command string kept in
' usselt4.
Partial Friend Class MainForm2
    Inherits System.Windows.Forms.Form

    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Combo13 As System.Windows.Forms.ComboBox
    Public WithEvents Combo12 As System.Windows.Forms.ComboBox
    Public WithEvents Combo11 As System.Windows.Forms.ComboBox
    Public WithEvents Combo10 As System.Windows.Forms.ComboBox
    Public WithEvents Scale245MenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Scale255MenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Scale355MenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Sets usselt4 by checking the label color against seven fixed colors, one If each; when none
    ''' matches, for example a black label, usselt4 keeps whatever value it already had.
    ''' </summary>
    Private Sub usss1()
        ' Comparing ToOle values compares plain RGB integers, so a named color such as Color.Red
        ' matches an equal color built from numbers, which a direct Color comparison would not.
        If ColorTranslator.ToOle(acad.Label1.Item(4).BackColor) = ColorTranslator.ToOle(Color.White) Then
            ' Chr(34) inserts double quotes, giving (command "_color" "7") for white; the other
            ' branches differ only in the digit.
            usselt4 = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "7" & Chr(34) & ")"
        End If
        If ColorTranslator.ToOle(acad.Label1.Item(4).BackColor) = ColorTranslator.ToOle(Color.Red) Then
            usselt4 = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "1" & Chr(34) & ")"
        End If
        If ColorTranslator.ToOle(acad.Label1.Item(4).BackColor) = ColorTranslator.ToOle(Color.Lime) Then
            usselt4 = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "3" & Chr(34) & ")"
        End If
        If ColorTranslator.ToOle(acad.Label1.Item(4).BackColor) = ColorTranslator.ToOle(Color.Yellow) Then
            usselt4 = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "2" & Chr(34) & ")"
        End If
        If ColorTranslator.ToOle(acad.Label1.Item(4).BackColor) = ColorTranslator.ToOle(Color.Blue) Then
            usselt4 = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "5" & Chr(34) & ")"
        End If
        If ColorTranslator.ToOle(acad.Label1.Item(4).BackColor) = ColorTranslator.ToOle(Color.Magenta) Then
            usselt4 = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "6" & Chr(34) & ")"
        End If
        If ColorTranslator.ToOle(acad.Label1.Item(4).BackColor) = ColorTranslator.ToOle(Color.Cyan) Then
            usselt4 = "(command " & Chr(34) & "_color" & Chr(34) & " " & Chr(34) & "4" & Chr(34) & ")"
        End If
    End Sub

End Class
