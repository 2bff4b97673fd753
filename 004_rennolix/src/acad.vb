''' <summary>
''' Drawing settings of the AutoCAD scripts written by PlanForm and MainForm2: the colour swatches
''' Label1(0..5), the line types Combo1 (filled from linetype.txt by the callers), the line
''' weights Text2(0..14), the text height Text1 and the hatch pattern Text4. MainForm2 opens the
''' form in its own mode (AcdIndex = 1), hiding the plan settings; closing undoes that mode.
''' </summary>
Public Class acad

    ''' <summary>
    ''' The colours the scripts turn into AutoCAD colour numbers (7, 1, 2, 3, 4, 5, 6).
    ''' </summary>
    Private ReadOnly _colors() As Color = {Color.White, Color.Red, Color.Yellow, Color.Lime, Color.Cyan, Color.Blue, Color.Magenta}

    ''' <summary>
    ''' A click on a swatch gives it the next colour of the list.
    ''' </summary>
    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
        Dim lbl As Label = CType(sender, Label)
        Dim i As Integer
        If lbl.BackColor = Color.Transparent Then Exit Sub
        For i = 0 To _colors.Length - 1
            If ColorTranslator.ToOle(lbl.BackColor) = ColorTranslator.ToOle(_colors(i)) Then Exit For
        Next
        If i >= _colors.Length - 1 Then i = -1
        lbl.BackColor = _colors(i + 1)
    End Sub

    ''' <summary>
    ''' Unless Form1.Text18 reads "end", closing only hides the form. After MainForm2's mode the
    ''' plan settings come back and the swatch of row 2 gets its colour (lbl1_color) again; the
    ''' caller that disabled itself is enabled.
    ''' </summary>
    Private Sub acad_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Form1.Text18.Text = "end" Then Exit Sub
        e.Cancel = True
        Me.Visible = False
        If AcdIndex = 1 Then
            AcdIndex = 0
            Label1(2).Text = ""
            Label1(2).BackColor = lbl1_color
            Label10.Enabled = True
            Label6.Enabled = True
            Combo1(2).Visible = True
            Combo1(4).Enabled = True
            Command1(0).Enabled = True
            Command1(3).Enabled = True
            Command1(4).Enabled = True
            Frame3.Enabled = True
            Frame4.Enabled = True
            Text2(2).Enabled = True
            Text2(6).Enabled = True
            Frame6.Enabled = True
            Check1.Enabled = True
            Check2.Enabled = True
            Check3.Enabled = True
            Check4.Enabled = True
            Check5.Enabled = True
            Check6.Enabled = True
            Label13.Visible = False
            Text2(9).Visible = False
            Label1(4).Visible = False
            Combo1(6).Visible = False
            Text2(10).Visible = False
            Label14.Visible = False
            Label1(5).Visible = False
            MainForm2.Enabled = True
            MainForm2.Activate()
        Else
            PlanForm.Enabled = True
            PlanForm.Activate()
        End If
    End Sub

    ''' <summary>
    ''' The plan's AutoCAD drawing: the plan, the section along X or along Y (PlanForm.acad_plan).
    ''' </summary>
    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        Select Case Command1.GetIndex(CType(sender, Button))
            Case 0 : PlanForm.acad_plan(1)
            Case 3 : PlanForm.acad_plan(2)
            Case 4 : PlanForm.acad_plan(3)
        End Select
    End Sub
End Class
