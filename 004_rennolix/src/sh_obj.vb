''' <summary>
''' Edits a grid of extra plan objects, one per row: a description, a base point number, X and Y
''' offsets and plan sizes in millimetres, a show flag, a colour, a top level and a height.
''' Double-click or Enter opens a prompt for the current column that checks and formats the value,
''' and Command3 deletes the selected row by moving the rows below it up. ms_color repaints the row
''' colours after each click, edit or delete, and paints the row stored in ims11row1 grey. Base
''' point numbers are checked against column 0 of sh_bt.MS1, and closing the form hides it and keeps
''' it open unless Form1.Text18 holds "exit".
''' </summary>
Friend Class sh_obj
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Row last clicked or double-clicked. ms_color paints this row grey instead of its band
    ''' colour.
    ''' </summary>
    Dim ims11row1 As Short

    ''' <summary>
    ''' Repaints columns 0 to 6 of every data row. The grid is hidden while it runs, and the current
    ''' cell is restored at the end, because setting Row and Col moves the cursor.
    ''' </summary>
    Private Sub ms_color()
        Dim ims1row, ims1col, h, ims1, imsflag As Short
        Dim color1 As Short
        imsflag = 0
        ' With only the header row there is nothing to paint.
        If PositionGrid.Rows = 1 Then Return
        PositionGrid.Visible = False
        h = CShort(PositionGrid.Row)
        ims1col = CShort(PositionGrid.Col)
        color1 = 0
        ' color1 flips after each row, so rows alternate white and pink, starting with white on
        ' row 1.
        For ims1 = 1 To PositionGrid.Rows - 1
            PositionGrid.Row = ims1
            imsflag = 0
            ims1row = 0
            ' The loop stops when ims1row reaches 7, so column 7 is never painted and keeps the
            ' colour the user picked.
            Do
                PositionGrid.Col = ims1row
                If color1 = 0 Then PositionGrid.CellBackColor = System.Drawing.Color.White Else PositionGrid.CellBackColor = System.Drawing.ColorTranslator.FromOle(RGB(211, 167, 167))
                If PositionGrid.Row = ims11row1 Then PositionGrid.CellBackColor = System.Drawing.ColorTranslator.FromOle(RGB(192, 192, 192))

                ' This check runs after the grey one, so red also wins on the selected row. Once
                ' column 4 reads "Ошибка", columns 5 and 6 of that row turn red too.
                If ims1row = 4 And PositionGrid.Text = "Ошибка" Then
                    PositionGrid.CellBackColor = System.Drawing.Color.Red
                    imsflag = 1
                End If
                If ims1row > 4 And imsflag = 1 Then PositionGrid.CellBackColor = System.Drawing.Color.Red
                ims1row = ims1row + 1
            Loop Until ims1row = 6 + 1
            If color1 = 0 Then
                color1 = 1
            Else
                color1 = 0
            End If
        Next ims1
        PositionGrid.Row = h
        PositionGrid.Col = ims1col
        PositionGrid.Visible = True
    End Sub


    Private Sub PositionGrid_ClickEvent(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PositionGrid.ClickEvent
        ' Stores the row before repainting so ms_color knows which row to paint grey.
        ims11row1 = PositionGrid.Row
        PositionGrid.Visible = False
        ms_color()
        PositionGrid.Visible = True
        PositionGrid.Row = ims11row1
    End Sub
    Private Sub PositionGrid_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles PositionGrid.KeyPressEvent
        ' Key code 13 is Enter, which opens the same editor as a double-click.
        If eventArgs.keyAscii = 13 Then
            PositionGrid_DblClick(PositionGrid, New System.EventArgs())
        End If
    End Sub
    Private Sub sh_obj_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The form is hidden in every case. The close is cancelled unless Form1.Text18 holds
        ' "exit", and PlanForm is enabled again either way.
        Me.Visible = False
        If Form1.Text18.Text <> "exit" Then
            e.Cancel = True
            PlanForm.Activate()
        End If
        PlanForm.Enabled = True
    End Sub

    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        ' Apply only enables PlanForm.Timer1. Nothing in this form draws the plan itself.
        PlanForm.Timer1.Enabled = True
    End Sub
    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        Dim m1 As Short

        ' Row 0 is the header, and a grid with one row has no data row to delete.
        If PositionGrid.Row = 0 Then Return
        If PositionGrid.Rows = 1 Then Return
        Dim ims1r9, ims1r8, ims1r7, ims1r6, ims1r5, ims1r4, ims1r3, ims1r2, ims1r1, s0 As String
        Dim ims1row, ims1col, h As Short
        m1 = CShort(MsgBox("Удалить текущую позицию ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Удаление позиции"))
        ' MsgBox returns 7 for No. m1 is then reused as the row counter below.
        If m1 = 7 Then Return
        h = CShort(PositionGrid.Row)
        ims1col = CShort(PositionGrid.Col)
        PositionGrid.Col = 0
        s0 = PositionGrid.Text

        ' Each row below the deleted one moves up. Texts of columns 0 to 6, 8 and 9 are copied, and the
        ' colour of column 7 is carried through the hidden Text1 back colour.
        For m1 = h + 1 To PositionGrid.Rows - 1
            PositionGrid.Row = m1
            PositionGrid.Col = 0
            ims1r1 = PositionGrid.Text
            PositionGrid.Col = 1
            ims1r2 = PositionGrid.Text
            PositionGrid.Col = 2
            ims1r3 = PositionGrid.Text
            PositionGrid.Col = 3
            ims1r4 = PositionGrid.Text
            PositionGrid.Col = 4
            ims1r5 = PositionGrid.Text
            PositionGrid.Col = 5
            ims1r6 = PositionGrid.Text
            PositionGrid.Col = 6
            ims1r7 = PositionGrid.Text
            PositionGrid.Col = 8
            ims1r8 = PositionGrid.Text
            PositionGrid.Col = 9
            ims1r9 = PositionGrid.Text
            PositionGrid.Col = 7
            Text1.BackColor = PositionGrid.CellBackColor
            PositionGrid.Row = m1 - 1
            PositionGrid.Col = 0
            PositionGrid.Text = ims1r1
            PositionGrid.Col = 1
            PositionGrid.Text = ims1r2
            PositionGrid.Col = 2
            PositionGrid.Text = ims1r3
            PositionGrid.Col = 3
            PositionGrid.Text = ims1r4
            PositionGrid.Col = 4
            PositionGrid.Text = ims1r5
            PositionGrid.Col = 5
            PositionGrid.Text = ims1r6
            PositionGrid.Col = 6
            PositionGrid.Text = ims1r7
            PositionGrid.Col = 8
            PositionGrid.Text = ims1r8
            PositionGrid.Col = 9
            PositionGrid.Text = ims1r9
            PositionGrid.Col = 7
            PositionGrid.CellBackColor = Text1.BackColor
        Next m1
        ' Example: with 5 rows, deleting row 4 skips the loop, Rows becomes 4, and h is clamped
        ' from 4 to 3. Deleting row 2 moves rows 3 and 4 up, and h stays 2.
        PositionGrid.Rows = PositionGrid.Rows - 1
        PositionGrid.Col = ims1col
        If h > PositionGrid.Rows - 1 Then h = PositionGrid.Rows - 1
        PositionGrid.Row = h
        ms_color()

    End Sub

    Private Sub PositionGrid_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PositionGrid.Enter
    End Sub

    Private Sub PositionGrid_DblClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PositionGrid.DblClick
        Dim m1, m2, m3, m4 As Short
        Dim s1 As String
        On Error GoTo L1
        ' Double-clicking the last row adds a new blank row and puts the cursor back on the
        ' clicked row, so an empty row stays at the bottom.
        If PositionGrid.Row = PositionGrid.Rows - 1 Then
            PositionGrid.Rows = PositionGrid.Rows + 1
            PositionGrid.Row = PositionGrid.Rows - 2
        End If

        ' Highlights the edited row before any prompt opens.
        ims11row1 = PositionGrid.Row
        PositionGrid.Visible = False
        ms_color()
        PositionGrid.Visible = True

        Dim ims1col As Short
        ims1col = PositionGrid.Col
        ' Column 0 stores the text as typed. Cancel or an empty answer leaves the cell unchanged.
        If PositionGrid.Col = 0 Then
            s1 = InputBox("Добавьте описание объекта", "Дополнительные объекты")
            If s1 = "" Then
                Return
            Else
                PositionGrid.Text = s1
                Return
            End If
        End If
        If PositionGrid.Col = 1 Then
            s1 = InputBox("Задайте номер базовой точки (* - не прорисовывать фундамент):", "Дополнительные объекты")
            If s1 = "" Then Return
            ' Two rows in sh_bt.MS1 counts as no base points. This check runs before the "*" test,
            ' so "*" is refused too when no base points exist.
            If sh_bt.MS1.Rows = 2 Then
                MsgBox("Не задано ни одной базовой точки!", MsgBoxStyle.Exclamation, "Базовые точки")
                Return
            End If
            If s1 = "*" Then
                PositionGrid.Text = "*"
                Return
            End If
            m3 = CShort(sh_bt.MS1.Row)
            m4 = CShort(sh_bt.MS1.Col)
            sh_bt.MS1.Col = 0
            ' Only rows 1 to Rows - 2 of MS1 are searched. Matching uses Val, so "03" matches "3".
            For m1 = 1 To sh_bt.MS1.Rows - 2
                sh_bt.MS1.Row = m1
                If Val(s1) = Val(sh_bt.MS1.Text) Then GoTo L0
            Next m1
            sh_bt.MS1.Row = m3
            sh_bt.MS1.Col = m4
            MsgBox("Базовая точка №" & Str(Val(s1)) & " не задана!", MsgBoxStyle.Critical, "Базовые точки")
            Return

' The MS1 cursor is restored on both the found and not-found paths. s1 then falls through and is
' written as a whole number by the formatting below.
L0:
            sh_bt.MS1.Row = m3
            sh_bt.MS1.Col = m4
        End If
        If PositionGrid.Col = 2 Then
            s1 = InputBox("Задайте привязку X центра объекта к базовой точке,мм:", "Дополнительные объекты")
        End If
        If PositionGrid.Col = 3 Then
            s1 = InputBox("Задайте привязку Y центра объекта к базовой точке,мм:", "Дополнительные объекты")
        End If
        If PositionGrid.Col = 4 Then
            s1 = InputBox("Задайте размер в плане X объекта,мм:", "Дополнительные объекты")
        End If
        If PositionGrid.Col = 5 Then
            s1 = InputBox("Задайте размер в плане Y объекта,мм:", "Дополнительные объекты")
        End If
        If PositionGrid.Col = 6 Then
            ' MsgBox returns 6 for Yes. Any other answer writes "нет".
            m1 = CShort(MsgBox("Отображать на схеме ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Дополнительные объекты"))
            If m1 = 6 Then
                PositionGrid.Text = "да"
            Else
                PositionGrid.Text = "нет"
            End If
            Return
        End If

        ' The colour lives only in the cell's back colour. This is why Command3 carries column 7
        ' across through Text1.BackColor.
        If PositionGrid.Col = 7 Then
            If Cdia1Color.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                PositionGrid.CellBackColor = Cdia1Color.Color
            End If
            Return
        End If

        If PositionGrid.Col = 8 Then
            s1 = InputBox("Задайте относительную отметку верха объекта,м:", "Дополнительные объекты")
            ' Val reads only a period as the decimal point, so the first comma is changed. For
            ' example, "1,25" gives m2 = 2, which becomes "1.25".
            m2 = InStr(1, s1, ",", CompareMethod.Text)
            If m2 > 0 Then s1 = Strings.Left(s1, m2 - 1) & "." & Strings.Right(s1, Len(s1) - m2)
        End If
        If PositionGrid.Col = 9 Then
            s1 = InputBox("Задайте высоту объекта,м:", "Дополнительные объекты")
            m2 = InStr(1, s1, ",", CompareMethod.Text)
            If m2 > 0 Then s1 = Strings.Left(s1, m2 - 1) & "." & Strings.Right(s1, Len(s1) - m2)
        End If
        ' Cancel returns an empty string. Columns above 9 leave s1 unset, which also compares
        ' equal to "" and returns here.
        If s1 = "" Then Return


        ' Levels keep up to three decimals: "1.25" shows as "1.25" and "3" as "3.0". Other columns
        ' round to whole millimetres: "12.6" shows as "13", and text that is not a number shows as
        ' "0".
        If PositionGrid.Col = 8 Or PositionGrid.Col = 9 Then
            PositionGrid.Text = Format(Val(s1), "0.0##")
        Else
            PositionGrid.Text = Format(Val(s1), "0")
        End If

        PositionGrid.Col = ims1col
        PositionGrid.Visible = False
        ms_color()
        PositionGrid.Visible = True
        PositionGrid.Focus()
        Return
' Any runtime error in this handler ends here with one general message box.
L1:
        MsgBox("Ошибка исполнения - проверьте заданы ли базовые точки и скважины.", MsgBoxStyle.Critical, "Сообщение")
    End Sub

End Class
