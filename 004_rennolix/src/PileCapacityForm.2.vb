' Sets the form-level field nkprop_ from the current row of grid Form1.MS7: column 5 gives a group
' code, column 15 a numeric value, and column 11 text that picks a sub-case for codes 1 and 9.
' Each group uses three bands of the column-15 value: a fixed number at or below the lower bound,
' a linear formula inside the band, and above the upper bound the ComparisonItem value, or zero
' when it is 0.
Partial Class PileCapacityForm
    Inherits System.Windows.Forms.Form

    Private Sub nkprop_pr_sp()
        ' Stays 0 when the group code or the column-11 text matches no branch, so nkprop_ then
        ' gets 0.
        Dim r2a As Single = 0
        Form1.MS7.Col = 5
        Dim SP_, prop_pes As Single
        Dim ID_gr As Short = Val(Form1.MS7.Text)
        Form1.MS7.Col = 15
        SP_ = Val(Form1.MS7.Text)
        prop_pes = Val(ComparisonItem.Text)

        If ID_gr = 1 Or ID_gr = 9 Then
            Form1.MS7.Col = 11
            If Form1.MS7.Text = "гравелист." Then
                If SP_ <= 0.55 Then
                    r2a = 3335

                ElseIf SP_ > 0.7 And prop_pes = 0 Then
                    r2a = 0
                ElseIf SP_ > 0.7 And prop_pes <> 0 Then
                    r2a = prop_pes
                Else
                    ' Example: a column-15 value of 0.625 gives 3335 - 1660 * 0.5 = 2505.
                    r2a = 3335 - 1660 * ((SP_ - 0.55) / 0.15)
                End If
            ElseIf Form1.MS7.Text = "крупный" Then
                If SP_ <= 0.55 Then
                    r2a = 3000

                ElseIf SP_ > 0.7 And prop_pes = 0 Then
                    r2a = 0
                ElseIf SP_ > 0.7 And prop_pes <> 0 Then
                    r2a = prop_pes
                Else
                    r2a = 1000 - 400 * ((SP_ - 0.55) / 0.15)
                End If
            ElseIf Form1.MS7.Text = "ср.крупности" Then
                If SP_ <= 0.55 Then
                    r2a = 1800

                ElseIf SP_ > 0.7 And prop_pes = 0 Then
                    r2a = 0
                ElseIf SP_ > 0.7 And prop_pes <> 0 Then
                    r2a = prop_pes
                Else
                    r2a = 600 - 200 * ((SP_ - 0.55) / 0.15)
                End If
            End If
        ElseIf ID_gr = 2 Then
            If SP_ <= 0.6 Then
                r2a = 1800

            ElseIf SP_ > 0.75 And prop_pes = 0 Then
                r2a = 0
            ElseIf SP_ > 0.75 And prop_pes <> 0 Then
                r2a = prop_pes
            Else
                r2a = 600 - 200 * ((SP_ - 0.6) / 0.15)
            End If
        ElseIf ID_gr = 3 Or ID_gr = 4 Then
            If SP_ <= 0.6 Then
                r2a = 1200

            ElseIf SP_ > 0.8 And prop_pes = 0 Then
                r2a = 0
            ElseIf SP_ > 0.8 And prop_pes <> 0 Then
                r2a = prop_pes
            Else
                r2a = 400 - 165 * ((SP_ - 0.6) / 0.2)
            End If
        End If
        nkprop_ = r2a
    End Sub

End Class
