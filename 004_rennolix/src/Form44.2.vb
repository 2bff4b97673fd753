' Loads, displays and recolors the input data for a probe-based resistance calculation on a form
' with two flexible grids. GridOne holds the input rows: depth, tip resistance q and soil type,
' plus side resistance fs when a fourth column is shown. CalcResultGrid holds the results. Combo2
' shows or hides the fourth column and keeps its values in List1 while the column is hidden, and
' ms_color repaints the row bands after such changes. Combo9's DropDown saves the current entry
' through the save menu handler, its selection change loads the chosen entry through the open menu
' handler, and _dropDownState keeps the two from running into each other.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class Form44
    Inherits System.Windows.Forms.Form

    Public WithEvents Label180 As System.Windows.Forms.Label
    Public WithEvents Label130 As System.Windows.Forms.Label
    Public WithEvents Label100 As System.Windows.Forms.Label
    Public WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents Button2 As System.Windows.Forms.Button
    Public WithEvents Button4 As System.Windows.Forms.Button
    Public WithEvents Command40 As System.Windows.Forms.Button

    ''' <summary>
    ''' Paints alternating row bands on both grids and sets the current cell back afterwards,
    ''' because the painting itself works by moving Row and Col.
    ''' </summary>
    Private Sub ms_color()
        Dim i As Short, j, f As Short, rr As Short, cc As Short
        Dim ggg, iii As Short

        ' Two rows means the header plus a single data row, and that grid is left unpainted.
        If GridOne.Rows <> 2 Then
            iii = GridOne.Row
            ggg = GridOne.Col

            j = 0
            For rr = 1 To GridOne.Rows - 1
                GridOne.Row = rr
                For cc = 0 To GridOne.Cols - 1
                    ' Column 13 is skipped, so its cells keep whatever color they already have.
                    If cc = 13 Then cc = 14
                    GridOne.Col = cc

                    If f = 0 Then
                        If j = 0 Then
                            GridOne.CellBackColor = System.Drawing.Color.White
                        Else
                            GridOne.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
                        End If
                    Else
                        If j = 0 Then
                            GridOne.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFFFFC0)
                        Else
                            GridOne.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF00)
                        End If
                    End If
                    If GridOne.Row = i Then
                        GridOne.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HC0C0C0)
                    End If
                Next
                ' j flips after every row, so rows 1, 3 and 5 get the first band color and rows 2
                ' and 4 get the second.
                If j = 0 Then j = 1 Else j = 0
            Next
            GridOne.Row = iii
            GridOne.Col = ggg
        End If

        If CalcResultGrid.Rows = 2 Then Exit Sub
        iii = CalcResultGrid.Row
        ggg = CalcResultGrid.Col

        j = 0
        For rr = 1 To CalcResultGrid.Rows - 1
            CalcResultGrid.Row = rr
            For cc = 1 To CalcResultGrid.Cols - 1
                CalcResultGrid.Col = cc
                ' Cells already marked red or yellow keep their marking through a repaint, and
                ' only the other cells are banded.
                If Not (CalcResultGrid.CellBackColor.Equals(System.Drawing.Color.Red)) And Not (CalcResultGrid.CellBackColor.Equals(System.Drawing.Color.Yellow)) Then
                    If j = 0 Then
                        CalcResultGrid.CellBackColor = System.Drawing.Color.White
                    Else
                        CalcResultGrid.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HD0F0F4)
                    End If
                    ' The last two rows get a third color. With Rows = 10 those are rows 8 and 9.
                    If rr >= CalcResultGrid.Rows - 2 Then CalcResultGrid.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFC0)

                End If
            Next
            If j = 0 Then j = 1 Else j = 0
        Next
        ' The saved cursor is restored only when it was below the header row.
        If iii > 0 Then
            CalcResultGrid.Row = iii
            CalcResultGrid.Col = ggg
        End If

    End Sub


    Private Sub Combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.SelectedIndexChanged
        ' Text1(8) is set only while IsLoaded is True. Index 0 gives 1, index 1 gives 0.6
        ' and index 2 gives 0.8.
        If IsLoaded Then
            If Combo1.SelectedIndex = 1 Then Text1(8).Text = "0.6"
            If Combo1.SelectedIndex = 2 Then Text1(8).Text = "0.8"
            If Combo1.SelectedIndex = 0 Then Text1(8).Text = "1"
        End If
    End Sub

    Private Sub Combo2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo2.SelectedIndexChanged
        If Not (IsLoaded) Then Exit Sub
        Dim ii As Short
        If Combo2.SelectedIndex > 0 Or Option2.Checked Then
            ' Widths are given in twips and converted to pixels for the WinForms grid.
            GridOne.Width = VB6.TwipsToPixelsX(9375)
            ' The column is added only when the grid has exactly three, so selecting again does
            ' not add or overwrite anything.
            If GridOne.Cols = 3 Then
                GridOne.Cols = 4
                GridOne.FormatString = "Глубина, м|Сопротивление под наконечником q, кПа|Тип грунта|Сопротивление по боковой поверхности fs, кПа"
                GridOne.Col = 3

                ' Row ii takes List1 item ii - 1, because grid row 0 is the header; past the end
                ' of List1 (nothing kept yet) it reads "", as VB6's List did.
                For ii = 1 To GridOne.Rows - 1
                    GridOne.Row = ii
                    GridOne.Text = If(ii <= List1.Items.Count, VB6.GetItemString(List1, ii - 1), "")
                Next
                ' List1 is emptied once restored, so the same values are not written back a second
                ' time.
                List1.Items.Clear()
                ms_color()

            End If
        Else
            ' Column 3 is copied into List1 before Cols drops to 3, because removing the column
            ' discards its cells. Switching back restores them row by row.
            If GridOne.Cols = 4 Then
                List1.Items.Clear()
                GridOne.Col = 3
                For ii = 1 To GridOne.Rows - 1
                    GridOne.Row = ii
                    List1.Items.Add((GridOne.Text))
                Next

                GridOne.Width = VB6.TwipsToPixelsX(5640)
                GridOne.Cols = 3
            End If
            ' The negative friction option is switched off with a warning, because it is not
            ' available for the first probe type.
            If argreg.Checked Then
                MsgBox("Расчет отрицательного трения недоступен для первого типа зонда. Расчет отрицательного трения отключен.", MsgBoxStyle.Exclamation, "Отрицательное трение")
                argreg.Checked = False
            End If
            ' These controls are shown again here after Combo9_DropDown hid them.
            Label7.Visible = True
            Label8.Visible = True
            Combo3.Visible = True
            _Text1_1.Visible = True
        End If

    End Sub
    Private Sub Combo9_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo9.DropDownClosed

    End Sub

    Private Sub Combo9_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo9.SelectedIndexChanged
        If Not (IsLoaded) Then Exit Sub

        ' State 1 is set by Combo9_DropDown while it saves, so selection changes raised during
        ' that save do not trigger a load.
        If _dropDownState = 1 Or _dropDownState = 5 Then Exit Sub

        ' State 3 marks the period while the open handler loads the chosen entry, and it is
        ' cleared right after.
        _dropDownState = 3

        m_of_Click(OpenMenuItem, New System.EventArgs())

        _dropDownState = 0


        ' After loading, fundu runs, and GridFour is shown in place of the result grid.
        fundu()
        GridFour.Visible = True
        CalcResultGrid.Visible = False

    End Sub

    Private Sub Combo9_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo9.DropDown
        ' State 1 is held for the whole save, so Combo9_SelectedIndexChanged ignores any selection
        ' change it causes.
        _dropDownState = 1
        If Combo9.Items.Count <> 0 Then
            Label7.Visible = False
            Label8.Visible = False
            Combo3.Visible = False
            _Text1_1.Visible = False
            GridOne.Visible = False
            CalcResultGrid.Visible = False


            ' The entry that is still selected is saved before the list opens, so a new choice
            ' does not lose unsaved edits.
            m_sf_Click(SaveMenuItem, New System.EventArgs())

            GridOne.Visible = True
            Dim vqk As Short
            ' Each StzTable row from 1 onward whose column 1 matches the current text gets the
            ' value of Text1(3) in column 2.
            For vqk = 1 To Combo9.Items.Count - 1
                If StzTable(vqk, 1) = Combo9.Text Then
                    StzTable(vqk, 2) = Text1(3).Text
                End If
            Next vqk
        End If
        _dropDownState = 0

    End Sub


    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click

        ' Rows = 1 drops every data row, and Rows = 2 adds back one empty row for entry.
        GridOne.Rows = 1
        GridOne.Rows = 2

    End Sub

    Private Sub Command14_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command14.Click
        Dim k13, k14, k15, k16 As Object
        Dim k1, k2, k3, k4 As String
        Dim ff As String
        Dim ddi As Short
        k1 = ""
        k2 = ""
        k3 = ""
        k4 = ""

        ' Any error before the file opens, including one from the dialog, jumps to err_dialog,
        ' which ends the method.
        On Error GoTo err_dialog
        Form1.getfileOpen.Title = "Открытие файла"
        Form1.getfileSave.Title = "Открытие файла"
        Form1.getfileOpen.Filter = "Фаилы (*.txt|*.txt|Все файлы (*.*)|*.*"
        Form1.getfileSave.Filter = "Фаилы (*.txt|*.txt|Все файлы (*.*)|*.*"

        If Form1.getfileOpen.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        ' The save dialog is given the same file name, so a later save defaults to the file that
        ' was opened.
        Form1.getfileSave.FileName = Form1.getfileOpen.FileName
        ff = Form1.getfileOpen.FileName


        If ff = "" Then
            Exit Sub
        End If
        'ставим обработчик ошибок

        On Error GoTo err_file
        ' Data rows are cleared before reading. If the open fails, the grid is left with only its
        ' header.
        GridOne.Rows = 1
        FileOpen(1, ff, OpenMode.Input)
        'сам цикл чтения записей и заполнения
        On Error GoTo err_file2
' The loop has no exit condition of its own. Reading past the end of the file raises an error,
' which jumps to err_file2.
Do_Event:
        GridOne.Rows = GridOne.Rows + 1
        If GridOne.Cols = 4 Then
            ' Fields are read in file order: depth, q, soil type, then fs. They land in k4, k3, k2
            ' and k1, and in three-column mode k1 stays empty.
            Input(1, k15) : Input(1, k14) : Input(1, k13) : Input(1, k16)
            k4 = k15 : k3 = k14 : k2 = k13 : k1 = k16
        End If
        If GridOne.Cols = 3 Then
            Input(1, k15) : Input(1, k14) : Input(1, k13)
            k4 = k15 : k3 = k14 : k2 = k13
        End If

        ' Only the first comma in each field becomes a period, so "1,25" becomes "1.25".
        ddi = InStr(1, k4, ",", CompareMethod.Text)
        If ddi > 0 Then k4 = Microsoft.VisualBasic.Left(k4, ddi - 1) & "." & Microsoft.VisualBasic.Right(k4, Len(k4) - ddi)

        ddi = InStr(1, k3, ",", CompareMethod.Text)
        If ddi > 0 Then k3 = Microsoft.VisualBasic.Left(k3, ddi - 1) & "." & Microsoft.VisualBasic.Right(k3, Len(k3) - ddi)

        ddi = InStr(1, k2, ",", CompareMethod.Text)
        If ddi > 0 Then k2 = Microsoft.VisualBasic.Left(k2, ddi - 1) & "." & Microsoft.VisualBasic.Right(k2, Len(k2) - ddi)

        ddi = InStr(1, k1, ",", CompareMethod.Text)
        If ddi > 0 Then k1 = Microsoft.VisualBasic.Left(k1, ddi - 1) & "." & Microsoft.VisualBasic.Right(k1, Len(k1) - ddi)

        GridOne.Row = GridOne.Rows - 1
        GridOne.Col = 0
        GridOne.Text = k4
        GridOne.Col = 1
        GridOne.Text = k3
        GridOne.Col = 2
        ' Soil type is reduced to two values. A field starting with "п" in either case becomes
        ' sandy, and anything else becomes clayey.
        If LCase(Microsoft.VisualBasic.Left(k2, 1)) = "п" Then
            GridOne.Text = "Песчаный"
        Else
            GridOne.Text = "Глинистый"
        End If

        If GridOne.Cols = 4 Then
            GridOne.Col = 3
            GridOne.Text = k1
        End If

        GoTo Do_Event
err_file:
        MsgBox("Ошибка открытия файла", MsgBoxStyle.Critical, "Ошибка")
        Exit Sub
err_file2:
        ' The row added for the failed read is dropped and added again, leaving an empty last row,
        ' and then the file is closed.
        If GridOne.Rows > 1 Then
            GridOne.Rows = GridOne.Rows - 1
            GridOne.Rows = GridOne.Rows + 1
        End If
        FileClose(1)
        On Error GoTo 0
err_dialog:

    End Sub

End Class
