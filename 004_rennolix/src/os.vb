''' <summary>
''' Settings of the settlement and tilt calculation (Form1, menu erfeh(1)). The calculation in
''' form1.27.vb reads them and sends ms1 (soil layers, filled by Form1) and MS2 to the settlement
''' program; Timer1 is the time-out of that exchange. Text3, Text4 and the options kept per cap
''' in sros 125-151 belong to the cap on the current row of Form1.PileGrid.
''' </summary>
Public Class os

    Public Sub New()
        InitializeComponent()
        ' The chart Form1 pastes into the report for shallow foundations is not part of the
        ' sources; Image5(1) gets a blank placeholder.
        Dim bmp As New Bitmap(200, 100)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
        End Using
        Image5(1).Image = bmp
    End Sub

    ''' <summary>
    ''' Form1 enables the timer and polls for the reply while it runs; a tick ends the wait.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
    End Sub

    ''' <summary>
    ''' The influence of neighbouring foundations has its own settings in Frame7.
    ''' </summary>
    Private Sub Check11_CheckedChanged(sender As Object, e As EventArgs) Handles Check11.CheckedChanged
        Frame7.Enabled = Check11.Checked
    End Sub

    ''' <summary>
    ''' Writes the per-cap settings into row r of sros, the reverse of what Form1 (Form1.14.vb)
    ''' reads from it when a cap is chosen.
    ''' </summary>
    Private Sub StoreCap(r As Integer)
        Dim s As String
        sros(r, 125) = Text3.Text
        sros(r, 126) = Text4.Text
        sros(r, 130) = Text6(9).Text
        sros(r, 131) = Text6(8).Text
        sros(r, 132) = Text6(5).Text
        sros(r, 133) = Text6(6).Text
        sros(r, 134) = Text6(10).Text
        sros(r, 136) = If(rb1.Checked, "1", "0")
        sros(r, 137) = If(rb2.Checked, "1", "0")
        sros(r, 138) = TextBox1.Text
        sros(r, 139) = TextBox2.Text
        sros(r, 140) = TextBox3.Text
        sros(r, 141) = If(CheckBox111.Checked, "1", "0")
        sros(r, 142) = CStr(If(CheckBox3.Checked, 1, 0) + If(CheckBox4.Checked, 2, 0))
        sros(r, 143) = If(RadioButton1.Checked, "0", "1")
        sros(r, 144) = TextBox4.Text
        sros(r, 145) = If(CheckBox2.Checked, "1", "0")
        sros(r, 146) = TextBox5.Text
        sros(r, 147) = TextBox6.Text
        sros(r, 148) = If(RadioButton3.Checked, "1", "0")
        sros(r, 149) = TextBox7.Text
        sros(r, 150) = If(CheckBox110.Checked, "1", "0")
        sros(r, 151) = TextBox8.Text
        ' Character 60 of field 93 marks a shallow foundation.
        s = sros(r, 93)
        If Len(s) >= 60 Then
            sros(r, 93) = Strings.Left(s, 59) & If(Check13.Checked, "1", "0") & Mid(s, 61)
        End If
    End Sub

    ''' <summary>
    ''' Applies the settings to the cap on the current row of Form1.PileGrid.
    ''' </summary>
    Private Sub Command4_Click(sender As Object, e As EventArgs) Handles Command4.Click
        If Form1.PileGrid.Rows <= 1 Or Form1.PileGrid.Row < 1 Then Exit Sub
        StoreCap(Form1.PileGrid.Row)
    End Sub

    ''' <summary>
    ''' Applies the settings to every cap.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim r As Integer
        For r = 1 To Form1.PileGrid.Rows - 1
            StoreCap(r)
        Next
    End Sub

    Private Sub Command10_Click(sender As Object, e As EventArgs) Handles Command10.Click
        MsgBox("Расчетное сопротивление грунта R, заданное больше нуля, заменяет вычисляемое. Объемный вес засыпки при УГВ выше подошвы ростверка задается с учетом взвешивающего действия воды.", MsgBoxStyle.Information, "Справка")
    End Sub

    ''' <summary>
    ''' Form1 disables itself while the settings are open. Unless Form1.Text18 reads "end",
    ''' closing only hides the form, so the settings stay.
    ''' </summary>
    Private Sub os_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Form1.Enabled = True
        If Form1.Text18.Text <> "end" Then
            e.Cancel = True
            Me.Visible = False
            Form1.Activate()
        End If
    End Sub

End Class
