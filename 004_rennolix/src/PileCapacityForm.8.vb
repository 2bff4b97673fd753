' Works out soil and pile coefficients for the report and appends their values to the report text.
' print_abc adds twelve table coefficient lines to ReportText, but only in one calculation mode.
' CalculateSpecialCoefficient and CalculateCoefficient both read column 16 of Form1's MS7 and set
' the shared EquivalentCoefficient from SoilIndex and the checked options. ConvertPercentToRatio
' rewrites PercentValue in place, mapping a percentage from 1 to 100 onto a ratio from 0.22 to
' 1.0.
Partial Friend Class PileCapacityForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only values 6 to 9 change EquivalentCoefficient in the methods below; any other value leaves
    ''' its earlier value in place unless ExcludeFlag is 1.
    ''' </summary>
    Dim SoilIndex As Short
    Private Sub print_abc()
        ' Both CalculationMode and irasfd must be 0; otherwise ReportText is left unchanged.
        If CalculationMode = 0 And irasfd = 0 Then
            ReportText = ReportText & "По таблице 4 приложения 1 коэффициент A1 = " & Format(CoefficientA1, "0.0##") & NewLine
            ReportText = ReportText & "По таблице 4 приложения 1 коэффициент B1 = " & Format(CoefficientB1, "0.0##") & NewLine
            ReportText = ReportText & "По таблице 4 приложения 1 коэффициент C1 = " & Format(CoefficientC1, "0.0##") & NewLine
            ReportText = ReportText & "По таблице 4 приложения 1 коэффициент D1 = " & Format(CoefficientD1, "0.0##") & NewLine
            ReportText = ReportText & "По таблице 4 приложения 1 коэффициент A3 = " & Format(CoefficientA3, "0.0##") & NewLine
            ReportText = ReportText & "По таблице 4 приложения 1 коэффициент B3 = " & Format(CoefficientB3, "0.0##") & NewLine
            ReportText = ReportText & "По таблице 4 приложения 1 коэффициент C3 = " & Format(CoefficientC3, "0.0##") & NewLine
            ReportText = ReportText & "По таблице 4 приложения 1 коэффициент D3 = " & Format(CoefficientD3, "0.0##") & NewLine
            ReportText = ReportText & "По таблице 4 приложения 1 коэффициент A4 = " & Format(CoefficientA4, "0.0##") & NewLine
            ReportText = ReportText & "По таблице 4 приложения 1 коэффициент B4 = " & Format(CoefficientB4, "0.0##") & NewLine
            ReportText = ReportText & "По таблице 4 приложения 1 коэффициент C4 = " & Format(CoefficientC4, "0.0##") & NewLine
            ' The second NewLine leaves a blank line after the coefficient block.
            ReportText = ReportText & "По таблице 4 приложения 1 коэффициент D4 = " & Format(CoefficientD4, "0.0##") & NewLine & NewLine
        End If
    End Sub

    Private Sub CalculateSpecialCoefficient()
        With Form1
            ' The column must be set before Text is read, so that the comparison below uses column
            ' 16.
            .MS7.Col = 16
            If .MS7.Text <> "насыщен" Then
                ' And binds tighter than Or, so this reads as Option2.Checked Or (Option4.Checked
                ' And Combo1.SelectedIndex < 2). With Option4, the first two Combo1 entries
                ' therefore share the Option2 values.
                If (SoilIndex = 7 And (Option2.Checked Or Option4.Checked And Combo1.SelectedIndex < 2)) Then EquivalentCoefficient = 0.95
                If (SoilIndex = 8 And (Option2.Checked Or Option4.Checked And Combo1.SelectedIndex < 2)) Then EquivalentCoefficient = 0.85
                If (SoilIndex = 9 And (Option2.Checked Or Option4.Checked And Combo1.SelectedIndex < 2)) Then EquivalentCoefficient = 0.75
                ' With Option4 checked and Combo1 on its third entry or later, the lower values
                ' apply. For example, SoilIndex 8 gives 0.75 here, against 0.4 in the "насыщен"
                ' branch.
                If (SoilIndex = 7 And Option4.Checked And Combo1.SelectedIndex >= 2) Then EquivalentCoefficient = 0.85
                If (SoilIndex = 8 And Option4.Checked And Combo1.SelectedIndex >= 2) Then EquivalentCoefficient = 0.75
                If (SoilIndex = 9 And Option4.Checked And Combo1.SelectedIndex >= 2) Then EquivalentCoefficient = 0.65
            Else
                If (SoilIndex = 7 And (Option2.Checked Or Option4.Checked And Combo1.SelectedIndex < 2)) Then EquivalentCoefficient = 0.95
                If (SoilIndex = 8 And (Option2.Checked Or Option4.Checked And Combo1.SelectedIndex < 2)) Then EquivalentCoefficient = 0.8
                If (SoilIndex = 9 And (Option2.Checked Or Option4.Checked And Combo1.SelectedIndex < 2)) Then EquivalentCoefficient = 0.7
                If (SoilIndex = 7 And Option4.Checked And Combo1.SelectedIndex >= 2) Then EquivalentCoefficient = 0.5
                If (SoilIndex = 8 And Option4.Checked And Combo1.SelectedIndex >= 2) Then EquivalentCoefficient = 0.4
                If (SoilIndex = 9 And Option4.Checked And Combo1.SelectedIndex >= 2) Then EquivalentCoefficient = 0.35
            End If
            ' These checks run last, so they override the branches above. An ExcludeFlag of 1 wins
            ' over everything and gives -1.0.
            If (SoilIndex = 6) Then EquivalentCoefficient = 1.0
            If (ExcludeFlag = 1) Then EquivalentCoefficient = -1.0
        End With
    End Sub
    Private Sub CalculateCoefficient()
        With Form1
            .MS7.Col = 16
            If .MS7.Text <> "насыщен" Then
                ' Unlike CalculateSpecialCoefficient, Option4 here never depends on Combo1.
                If (SoilIndex = 7 And Option2.Checked) Then EquivalentCoefficient = 0.95
                If (SoilIndex = 8 And Option2.Checked) Then EquivalentCoefficient = 0.85
                If (SoilIndex = 9 And Option2.Checked) Then EquivalentCoefficient = 0.75
                If (SoilIndex = 7 And Option4.Checked) Then EquivalentCoefficient = 0.85
                If (SoilIndex = 8 And Option4.Checked) Then EquivalentCoefficient = 0.75
                If (SoilIndex = 9 And Option4.Checked) Then EquivalentCoefficient = 0.65
            Else
                ' In the "насыщен" branch, SoilIndex 7 with Option2 gives 0.9 here, while
                ' CalculateSpecialCoefficient gives 0.95.
                If (SoilIndex = 7 And Option2.Checked) Then EquivalentCoefficient = 0.9
                If (SoilIndex = 8 And Option2.Checked) Then EquivalentCoefficient = 0.8
                If (SoilIndex = 9 And Option2.Checked) Then EquivalentCoefficient = 0.7
                If (SoilIndex = 7 And Option4.Checked) Then EquivalentCoefficient = 0.5
                If (SoilIndex = 8 And Option4.Checked) Then EquivalentCoefficient = 0.4
                If (SoilIndex = 9 And Option4.Checked) Then EquivalentCoefficient = 0.35
            End If
            If (SoilIndex = 6) Then EquivalentCoefficient = 1.0
            If (ExcludeFlag = 1) Then EquivalentCoefficient = -1.0
        End With
    End Sub
    Private Sub ConvertPercentToRatio()
        ' The ranges share their endpoints and the first matching Case wins, so 25 maps to 0.22,
        ' 50 to 0.32, 75 to 0.6 and 90 to 1.0. This makes the mapping continuous. Values below 1
        ' or above 100 match no Case and stay unchanged.
        Select Case PercentValue
            Case 1 To 25
                PercentValue = 0.22
            Case 25 To 50
                ' For example, 30 gives 0.22 + 0.1 × 5 / 25 = 0.24.
                PercentValue = 0.22 + 0.1 * (PercentValue - 25) / 25.0
            Case 50 To 75
                ' For example, 60 gives 0.32 + 0.28 × 10 / 25 = 0.432.
                PercentValue = 0.32 + 0.28 * (PercentValue - 50) / 25.0
            Case 75 To 90
                PercentValue = 0.6 + 0.4 * (PercentValue - 75) / 15.0
            Case 90 To 100
                PercentValue = 1.0
        End Select
    End Sub
End Class
