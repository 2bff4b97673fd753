''' <summary>
''' Several pedestals on one cap: the distances between them (Text1, Text2, kept per cap in sros
''' 127/128), the combination options and the table MS3 of extra pedestal loads. MS3 keeps an
''' empty last row, so its data rows are 1 .. Rows - 2 (Form1 counts MS3.Rows - 2 combinations).
''' </summary>
Public Class kolpod

    ''' <summary>
    ''' Form1 enables Timer1 and waits until TimCount is non-zero before it writes the
    ''' combinations of MS3.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        TimCount = 1
    End Sub

    ''' <summary>
    ''' Double-click edits a cell. Columns 0 to 4 take "value" or "value/factor" (the factor is the
    ''' long-term part Form1.tabog1 reads after "/"), column 5 toggles "+". Editing the empty last
    ''' row appends a new empty row.
    ''' </summary>
    Private Sub MS3_DblClick(sender As Object, e As EventArgs) Handles MS3.DblClick
        Dim s1 As String
        If MS3.Row < 1 Then Exit Sub
        If MS3.Col = 5 Then
            If MS3.Text = "+" Then MS3.Text = "" Else MS3.Text = "+"
        Else
            s1 = InputBox("Задайте значение (значение/коэффициент длительной части):", "Нагрузки на подколонники", MS3.Text)
            If s1 = "" Then Exit Sub
            ' Val reads only a period as the decimal point.
            MS3.Text = Replace(s1, ",", ".")
        End If
        If MS3.Row = MS3.Rows - 1 Then MS3.Rows = MS3.Rows + 1
    End Sub

    Private Sub kolpod_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Form1.Enabled = True
        If Form1.Text18.Text <> "end" Then
            e.Cancel = True
            Me.Visible = False
            Form1.Activate()
        End If
    End Sub

End Class
