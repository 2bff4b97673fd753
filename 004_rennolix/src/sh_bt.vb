''' <summary>
''' Base points of the scheme of PlanForm: column 0 the number, 1 and 2 the coordinates X and Y in
''' mm, 3 whether the point is drawn. The last row is kept empty (Rows = 2 means no point).
''' </summary>
Public Class sh_bt

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' PlanForm.Timer1 redraws the scheme once.
        PlanForm.Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Adds a point in the empty last row: its number is its row, X and Y are asked; a new empty
    ''' row stays last.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim sx, sy As String
        sx = ask(1, "") : If sx = "" Then Exit Sub
        sy = ask(2, "") : If sy = "" Then Exit Sub
        MS1.Row = MS1.Rows - 1
        MS1.Col = 0 : MS1.Text = CStr(MS1.Row)
        MS1.Col = 1 : MS1.Text = sx
        MS1.Col = 2 : MS1.Text = sy
        MS1.Rows = MS1.Rows + 1
    End Sub

    ''' <summary>
    ''' Double-click edits the coordinates (columns 1, 2) or the angle (column 4) of a point.
    ''' </summary>
    Private Sub MS1_DblClick(sender As Object, e As EventArgs) Handles MS1.DblClick
        Dim s1 As String
        If MS1.Row < 1 Or MS1.Row = MS1.Rows - 1 Then Exit Sub
        s1 = ask(MS1.Col, MS1.Text)
        If s1 <> "" Then MS1.Text = s1
    End Sub

    ''' <summary>
    ''' Asks the value of a column (1, 2 coordinates in mm, 4 the angle in degrees); "" when
    ''' cancelled.
    ''' </summary>
    Private Function ask(ByVal c As Short, ByVal s0 As String) As String
        Dim s1 As String
        Select Case c
            Case 1 : s1 = InputBox("Задайте координату X базовой точки, мм:", "Базовые точки", s0)
            Case 2 : s1 = InputBox("Задайте координату Y базовой точки, мм:", "Базовые точки", s0)
            Case 4 : s1 = InputBox("Задайте угол поворота, град:", "Базовые точки", s0)
            Case Else : Return ""
        End Select
        If s1 = "" Then Return ""
        s1 = Replace(s1, ",", ".")
        ' Val reads only a period as the decimal point; the angle keeps its decimals.
        If c = 4 Then Return Replace(Format(Val(s1), "0.0##"), ",", ".")
        Return Format(Val(s1), "0")
    End Function

    ''' <summary>
    ''' Asks the number of a base point for a row of sh_f or sh_skv, as sh_obj does: "" when
    ''' cancelled or no such point, "*" where it is allowed (a cap that is not drawn).
    ''' </summary>
    Public Function ask_point(ByVal title As String, ByVal s0 As String, ByVal star As Boolean) As String
        Dim s1 As String
        ' The last row is kept empty, so two rows mean no point.
        If MS1.Rows = 2 Then
            MsgBox("Не задано ни одной базовой точки!", MsgBoxStyle.Exclamation, "Базовые точки")
            Return ""
        End If
        If star Then
            s1 = InputBox("Задайте номер базовой точки (* - не прорисовывать фундамент):", title, s0)
            If s1 = "*" Then Return s1
        Else
            s1 = InputBox("Задайте номер базовой точки:", title, s0)
        End If
        If s1 = "" Then Return ""
        If Val(s1) < 1 Or Val(s1) > MS1.Rows - 2 Then
            MsgBox("Базовая точка №" & Str(Val(s1)) & " не задана!", MsgBoxStyle.Critical, "Базовые точки")
            Return ""
        End If
        Return Format(Val(s1), "0")
    End Function

    ''' <summary>
    ''' Adds a row of sh_f or sh_skv (a mark or a name, its base point, offsets X and Y in mm):
    ''' its four values are asked in turn by ask; nothing is added when one is cancelled.
    ''' </summary>
    Public Sub add_placed(ByVal grid As AxMSFlexGridLib.AxMSFlexGrid, ByVal ask As Func(Of Short, String, String))
        Dim s(3) As String
        Dim c As Short
        For c = 0 To 3
            s(c) = ask(c, "")
            If s(c) = "" Then Exit Sub
        Next
        grid.Rows = grid.Rows + 1
        grid.Row = grid.Rows - 1
        For c = 0 To 3
            grid.Col = c : grid.Text = s(c)
        Next
    End Sub

    ''' <summary>
    ''' Edits the current cell of a row of sh_f or sh_skv by ask.
    ''' </summary>
    Public Sub edit_placed(ByVal grid As AxMSFlexGridLib.AxMSFlexGrid, ByVal ask As Func(Of Short, String, String))
        Dim s1 As String
        If grid.Row < 1 Then Exit Sub
        s1 = ask(grid.Col, grid.Text)
        If s1 <> "" Then grid.Text = s1
    End Sub

    ''' <summary>
    ''' Asks the offset X (c = 2) or Y (c = 3) of what to its base point for sh_f or sh_skv, in mm;
    ''' "" when cancelled.
    ''' </summary>
    Public Function ask_offset(ByVal c As Short, ByVal what As String, ByVal title As String, ByVal s0 As String) As String
        Dim s1 As String
        s1 = InputBox("Задайте привязку " & If(c = 2, "X", "Y") & " " & what & " к базовой точке, мм:", title, s0)
        If s1 = "" Then Return ""
        Return Format(Val(s1), "0")
    End Function

    ''' <summary>
    ''' Unless Form1.Text18 reads "end", closing only hides the form, so the table stays.
    ''' </summary>
    Private Sub sh_bt_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Form1.Text18.Text <> "end" Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub

End Class
