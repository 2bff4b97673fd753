''' <summary>
''' Load combinations of the current cap. Form1 fills MS1 from RosnTable (column 0 number, 1 N,
''' 2 Mx, 3 My, 4 Qx, 5 Qy, 6 special: a value above 0 is seismic, "карст" karst); table_k shows
''' MS1 or MS2. Text2 is the extra negative friction Pnd on a pile, TextBox1 with CheckBox1/2 and
''' RadioButton1/2 the negative friction on the cap sides (kept per cap in sros). Closed, it
''' hands the combinations to the current cap (Form1.TakeLoads).
''' </summary>
Public Class kombi

    ''' <summary>
    ''' table_k starts the timer once its loads are on the clipboard; the tick takes the hand-over
    ''' flag back.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        b_loads = False
    End Sub

    ''' <summary>
    ''' The number of combinations sets the rows of MS1; new rows get their number and zero loads.
    ''' </summary>
    Private Sub Text1_Validated(sender As Object, e As EventArgs) Handles Text1.Validated
        Dim i, j, n As Integer
        n = Val(Text1.Text)
        If n < 1 Then n = 1
        i = MS1.Rows
        MS1.Rows = n + 1
        For i = i To MS1.Rows - 1
            MS1.TextMatrix(i, 0) = Str(i)
            For j = 1 To 5
                MS1.TextMatrix(i, j) = "0"
            Next
        Next
        Text1.Text = CStr(n)
    End Sub

    ''' <summary>
    ''' Double-click edits a load of a combination (column 6: a seismic value or "карст").
    ''' </summary>
    Private Sub MS1_DblClick(sender As Object, e As EventArgs) Handles MS1.DblClick
        Dim s1 As String
        If MS1.Row < 1 Or MS1.Col < 1 Then Exit Sub
        s1 = InputBox("Задайте значение:", "Сочетания нагрузок", MS1.Text)
        If s1 = "" Then Exit Sub
        ' Val reads only a period as the decimal point.
        MS1.Text = Replace(s1, ",", ".")
    End Sub

    Private Sub kombi_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Form1.Text18.Text <> "end" Then
            e.Cancel = True
            Me.Visible = False
            Form1.TakeLoads()
            Form1.Activate()
        End If
    End Sub

End Class
