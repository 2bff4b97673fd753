''' <summary>
''' Form holding a node table, NodeGrid, whose rows carry a node name, X and Y, chosen marks,
''' scenario tags and a status column; the form fills these rows, checks them and passes them on.
''' Pasting from the clipboard updates coordinates by node name, and Button4 rotates them. Button2
''' rebuilds the mark lists and matches each row two ways: by name against column 1 of
''' Form1.PileGrid, and by position relative to a chosen base point against sh_f.MS1 and sh_bt.MS1.
''' It keeps the position result for each row in ik. Button3 reruns that refresh silently and writes
''' a status into column 8 for every row. Only when no row has an error does it copy s_loads_bufer
''' to the clipboard, set b_loads, start kombi.Timer1 and hide the form; the right-click menu copies
''' one cell of column 3, 6 or 7 into all rows or into the selected rows.
''' </summary>
Public Class table_k
    Dim b_act As Boolean = False
    ''' <summary>
    ''' Column and row of the cell last right-clicked in NodeGrid, set by NodeGrid_CellMouseDown and
    ''' read by both context-menu commands as the source value to copy.
    ''' </summary>
    Dim i_row, i_col As Short
    ''' <summary>
    ''' When True, Button2_Click ends with its 'table updated' message; Button3_Click sets it False
    ''' around its own call of Button2_Click and back to True afterwards, so the refresh runs
    ''' silently there.
    ''' </summary>
    Dim b_soob As Boolean = True
    ''' <summary>
    ''' Per-row result filled by Button2_Click and read by Button3_Click. It is -1 when no scheme
    ''' row was found at the row's coordinates or the search did not run, 0 when one was found, and
    ''' 1 when that scheme row also has an adjacent row with the same name. Sized one longer than
    ''' the row count.
    ''' </summary>
    Dim ik() As Short

    Private Sub table_k_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Emptied whenever the form closes; Button3_Click hides the form instead of closing it, so
        ' the buffer it has just copied survives on that path.
        s_loads_bufer = ""

        ' Exactly one of kombi.MS1 and kombi.MS2 is left visible: MS1 when EdFlag is True, MS2
        ' otherwise.
        If EdFlag Then
            kombi.MS1.Visible = True
            kombi.MS2.Visible = False
        End If
        If Not EdFlag Then
            kombi.MS2.Visible = True
            kombi.MS1.Visible = False
        End If

    End Sub


    ''' <summary>
    ''' Reads lines of name, X and Y separated by tabs from the clipboard and writes X and Y into
    ''' every NodeGrid row whose column 0 text equals the name; names absent from the grid are
    ''' counted but ignored. The tab and letter checks run before any cell changes, while the length
    ''' check runs per entry, so entries before an over-long field are already written.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim str_buf$, str_name$, str_x$, str_y$
        Dim i_row1, i_tch, i_p1, i_p2, i_p3, i1, k1 As Short
        Dim i As Integer


        str_buf = My.Computer.Clipboard.GetText
        str_name = ""
        i_row1 = 0
        i_tch = 0 ' количество знаков разделителей табуляций
        i_p1 = 0
        i_p2 = 0
        i_p3 = 0
        ' The last line needs no CrLf. One is added so it is checked, cut and counted like the others.
        If str_buf <> "" AndAlso Strings.Right(str_buf, 2) <> vbCrLf Then str_buf = str_buf + vbCrLf
        'проверяем правильность содержания буфера обмена
        For i = 1 To Len(str_buf) - 1
            'проверяем количество знаков табуляции
            If Mid(str_buf, i, 1) = vbTab Then i_tch = i_tch + 1
            ' A line ends at each CrLf and is accepted only if exactly two tabs were seen since
            ' the previous line end, so '12<Tab>1,5<Tab>2' passes and a line with a fourth column
            ' stops the whole paste.
            If Mid(str_buf, i, 2) = vbCrLf Then
                If i_tch <> 2 Then
                    MsgBox("Каждая строка должна содержать номер узла, координату Х и Y !", vbExclamation, "Ошибка")
                    Exit Sub
                End If
                ' i_row1 ends as the number of lines; zero means the clipboard held no text.
                i_row1 = i_row1 + 1
                i_tch = 0
            End If
        Next i
        'заменяем символы-разделители на символ "_"
        str_buf = Replace(str_buf, vbTab, "_")
        ' After both replacements every field, the last one included, is followed by '_', e.g.
        ' '12_1,5_2_', which lets the loop below cut fields off the front at each next '_'.
        str_buf = Replace(str_buf, vbCrLf, "_")
        'проверка на случай пустого буфера
        If i_row1 = 0 Then
            MsgBox("Некорректные данные !", vbExclamation, "Ошибка")
            Exit Sub
        End If
        'проверка на случай, если присутствует "e" или "E" (мнимая единица ?)
        i_tch = InStr(str_buf, "e")
        ' Any 'e' or 'E' anywhere, node names included, rejects the whole paste.
        If i_tch > 0 Then
            MsgBox("Некорректные данные ! Присутствуют недопустимые символы.", vbExclamation, "Ошибка")
            Exit Sub
        End If
        i_tch = InStr(str_buf, "E")
        If i_tch > 0 Then
            MsgBox("Некорректные данные ! Присутствуют недопустимые символы.", vbExclamation, "Ошибка")
            Exit Sub
        End If
        'циклично обрабатываем строки
        i1 = 0
        k1 = 0

        ' Each pass removes one name, X and Y from the front of str_buf; i1 counts entries read
        ' and k1 counts grid rows updated, so a name present in two grid rows adds 2 to k1.
        Do
            i1 = i1 + 1
            i_p1 = InStr(str_buf, "_")
            ' A separator beyond position 50 means the field is longer than 49 characters; the
            ' import stops with the entries read so far already applied.
            If i_p1 > 50 Then
                MsgBox("Некорректные данные ! Слишком длинная строка.", vbExclamation, "Ошибка")
                Exit Sub
            End If
            str_name = Strings.Left(str_buf, i_p1 - 1)
            ' Commas become dots so a decimal comma such as '1,5' is stored as '1.5', the form Val
            ' parses in Button2_Click and Button4_Click.
            str_name = Replace(str_name, ",", ".")
            str_buf = Strings.Right(str_buf, Len(str_buf) - i_p1)
            i_p2 = InStr(str_buf, "_")
            If i_p2 > 50 Then
                MsgBox("Некорректные данные ! Слишком длинная строка.", vbExclamation, "Ошибка")
                Exit Sub
            End If
            str_x = Strings.Left(str_buf, i_p2 - 1)
            str_x = Replace(str_x, ",", ".")
            str_buf = Strings.Right(str_buf, Len(str_buf) - i_p2)
            i_p3 = InStr(str_buf, "_")
            If i_p3 > 50 Then
                MsgBox("Некорректные данные ! Слишком длинная строка.", vbExclamation, "Ошибка")
                Exit Sub
            End If
            str_y = Strings.Left(str_buf, i_p3 - 1)
            str_y = Replace(str_y, ",", ".")
            str_buf = Strings.Right(str_buf, Len(str_buf) - i_p3)
            'проверяем таблицу на наличие строки
            For i_tch = 0 To NodeGrid.RowCount - 1
                If NodeGrid(0, i_tch).Value.ToString = str_name Then
                    NodeGrid(1, i_tch).Value = str_x
                    NodeGrid(2, i_tch).Value = str_y
                    ' The updated X and Y cells take column 0's background, dropping any highlight
                    ' they had.
                    NodeGrid(1, i_tch).Style.BackColor = NodeGrid(0, i_tch).Style.BackColor
                    NodeGrid(2, i_tch).Style.BackColor = NodeGrid(0, i_tch).Style.BackColor
                    k1 = k1 + 1
                End If
            Next i_tch
            ' The loop ends only when the buffer is empty, right after the last entry's trailing
            ' '_' is consumed.
            If str_buf = "" Then
                MsgBox("Общее количество узлов в буфере обмена: " & Format(i1, "0") & ". " &
                "Общее количество узлов, совпадающих с узлами в таблице по которым выполнена замена координат: " &
                 Format(k1, "0"), vbInformation, "Координаты")
                Exit Do
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Rebuilds the column 3 mark list and the base-point list, and fills column 4 with the mark
    ''' found by node name. When a node number and a base point are both chosen, it also fills
    ''' column 5 with the scheme mark found at the row's coordinates, plus ik for Button3_Click.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim str_arm_r() As String
        Dim col_arm As DataGridViewComboBoxColumn = NodeGrid.Columns(3)
        Dim i, i1_bt, i_lp, i2r_bt, i0_sh, i2_sh As Short
        Dim i1c_bt, i2c_bt, i2r_sh, i2c_sh As Integer
        Dim s_tmp As String
        ReDim str_arm_r(0 To NodeGrid.Rows.Count - 1)
        ' Commits any open cell edit so the values saved below include it.
        NodeGrid.EndEdit()
        'запоминаем выбранные марки (спецификация)
        'запоминаем выбранные базовые точки
        For i = 0 To NodeGrid.Rows.Count - 1
            ' Current column 3 choices are saved by row before the column's item list is rebuilt.
            If NodeGrid(3, i).Value <> Nothing Then
                str_arm_r(i) = NodeGrid(3, i).Value.ToString
            Else
                str_arm_r(i) = ""
            End If
        Next i
        'очищаем список
        NodeGrid.Columns.Remove(col_arm)
        ' The column is detached from the grid while its items are cleared and refilled, then
        ' inserted back at index 3 so the column numbers used throughout the form stay the same.
        col_arm.Items.Clear()
        col_arm.HeaderText = "Марка прототип"
        col_arm.MaxDropDownItems = 20
        col_arm.Sorted = True
        col_arm.ReadOnly = False
        'заполняем значения марок на схеме
        i_lp = Form1.PileGrid.Row
        ' Marks come from column 1 of Form1.PileGrid, rows 1 onward, taking only rows whose sros
        ' entry passes the Val(Mid(...,67,2)) = 0 test. The grid's current row is saved in i_lp
        ' and put back afterwards, and Ms1ChangeIndex is 1 only while the cursor moves.
        Form1.PileGrid.Col = 1
        Ms1ChangeIndex = 1
        For i = 1 To Form1.PileGrid.Rows - 1
            Form1.PileGrid.Row = i
            If Val(Mid(sros(i, 93), 67, 2)) = 0 Then col_arm.Items.Add(Form1.PileGrid.Text)
        Next i

        If i_lp > 0 Then Form1.PileGrid.Row = i_lp
        Ms1ChangeIndex = 0
        NodeGrid.Columns.Insert(3, col_arm)
        'восстанавливаем выбор
        For i = 0 To NodeGrid.Rows.Count - 1
            ' A saved choice is put back only if the same text is still among the new items;
            ' otherwise the cell becomes Nothing.
            If str_arm_r(i) = "" Then
                NodeGrid(3, i).Value = Nothing
            Else
                For i1_bt = 0 To col_arm.Items.Count - 1
                    If str_arm_r(i) = col_arm.Items(i1_bt).ToString Then
                        NodeGrid(3, i).Value = str_arm_r(i)
                        GoTo zk
                    End If
                Next i1_bt
            End If
            NodeGrid(3, i).Value = Nothing
zk:
        Next i

        'проверяем привязку к базовой точке
        Dim s_bt As String = ""
        ' The chosen base point is remembered by text and the list is refilled from column 0 of
        ' sh_bt.MS1, rows 1 to Rows-2. The old text is reselected only if it is still listed;
        ' otherwise the selection is cleared.
        If BaseNodeComboBox.SelectedIndex >= 0 Then s_bt = BaseNodeComboBox.Text

        BaseNodeComboBox.Items.Clear()
        'заполняем список базовых точек
        i2r_bt = sh_bt.MS1.Row
        For i1_bt = 1 To sh_bt.MS1.Rows - 2
            sh_bt.MS1.Col = 0
            sh_bt.MS1.Row = i1_bt
            BaseNodeComboBox.Items.Add(sh_bt.MS1.Text)
        Next i1_bt
        ' Restores the sh_bt.MS1 row moved by the loop.
        If i2r_bt >= 0 Then sh_bt.MS1.Row = i2r_bt
        If s_bt <> "" Then
            For i1_bt = 0 To BaseNodeComboBox.Items.Count - 1
                If s_bt = BaseNodeComboBox.Items(i1_bt).ToString Then
                    BaseNodeComboBox.Text = s_bt
                    GoTo yes
                End If
            Next i1_bt
            BaseNodeComboBox.SelectedIndex = -1
        End If
yes:

        'проверка на существование в таблице на наличие обоих выбранных марок
        ReDim ik(0 To NodeGrid.Rows.Count)
        ' Every row starts at -1 in ik and changes only in the coordinate search below.
        For i_lp = 0 To NodeGrid.Rows.Count - 1
            ik(i_lp) = -1
        Next i_lp
        ' Column 4 gets the first mark, in list order, that matches column 0. With RadioButton3
        ' checked a mark matches if it contains the node name, so node '5' matches both '15' and
        ' 'П5'; otherwise the text must be equal.
        For i_lp = 0 To NodeGrid.Rows.Count - 1
            For i1_bt = 0 To col_arm.Items.Count - 1
                If RadioButton3.Checked Then
                    If InStr(col_arm.Items(i1_bt).ToString, NodeGrid(0, i_lp).Value.ToString) > 0 Then
                        NodeGrid(4, i_lp).Value = col_arm.Items(i1_bt).ToString
                        NodeGrid(4, i_lp).Style.BackColor = Color.White
                        GoTo no
                    End If
                Else
                    If col_arm.Items(i1_bt).ToString = NodeGrid(0, i_lp).Value.ToString Then
                        NodeGrid(4, i_lp).Value = col_arm.Items(i1_bt).ToString
                        NodeGrid(4, i_lp).Style.BackColor = Color.White
                        GoTo no
                    End If
                End If
            Next i1_bt
            ' The For counter equals Items.Count only when the loop ran out without a match, which
            ' also covers an empty list; '-' on LemonChiffon is the not-found marker tested later.
            If i1_bt = col_arm.Items.Count Then
                NodeGrid(4, i_lp).Value = "-" ' не найдена марка по названию узла
                NodeGrid(4, i_lp).Style.BackColor = Color.LemonChiffon
            End If
no:
        Next i_lp

        ' Without both a node number and a base point the coordinate search is skipped, so column
        ' 5 is not touched and ik stays -1 for every row.
        If NodeNumberComboBox.SelectedIndex < 0 Or (BaseNodeComboBox.SelectedIndex < 0) Then GoTo yes2 'нет привязки к базовой точке
        Dim k_mz As Short
        Dim k_x As Integer
        Dim k_y As Integer
        ' k_mz scales grid coordinates by 1000 when MetersRadio is checked, so metre values are
        ' compared in the same integer units as the scheme grids.
        If MetersRadio.Checked Then k_mz = 1000 Else k_mz = 1

        'поиск координат базового узла
        For i_lp = 0 To NodeGrid.Rows.Count - 1
            ' The reference node's scaled coordinates go into corx_public and cory_public; if no
            ' row has that name they keep whatever values they already held.
            If NodeGrid(0, i_lp).Value.ToString = NodeNumberComboBox.Text Then
                corx_public = Val(NodeGrid(1, i_lp).Value.ToString) * k_mz
                cory_public = Val(NodeGrid(2, i_lp).Value.ToString) * k_mz
                Exit For
            End If
        Next i_lp
        'проверяем наличие марки прототипа
        i2r_bt = sh_bt.MS1.Row
        ' The current rows of both scheme grids are saved here and restored after the search.
        i0_sh = sh_f.MS1.Row
        sh_bt.MS1.Col = 1
        ' The base point's row in sh_bt.MS1 is the number in BaseNodeComboBox's text; its columns
        ' 1 and 2 give the absolute position the reference node is mapped onto.
        sh_bt.MS1.Row = Val(BaseNodeComboBox.Text)
        i1c_bt = Val(sh_bt.MS1.Text)
        sh_bt.MS1.Col = 2
        i2c_bt = Val(sh_bt.MS1.Text)
        If i2r_bt > 0 Then sh_bt.MS1.Row = i2r_bt
        For i_lp = 0 To NodeGrid.Rows.Count - 1
            NodeGrid(5, i_lp).Value = "-" ' ставим первоначально знак, что не нашли копию на схеме
            NodeGrid(5, i_lp).Style.BackColor = Color.LemonChiffon
            ' Rows whose X is '-' keep the not-found marker and an ik of -1.
            If NodeGrid(1, i_lp).Value.ToString <> "-" Then
                ' The row's position in scheme coordinates is its offset from the reference node
                ' plus the base point. In metres, reference (10.5, 2), row (12, 2) and base point
                ' (1000, 500) give k_x = 12000 - 10500 + 1000 = 2500 and k_y = 500; integer
                ' assignment rounds the result.
                k_x = Val(NodeGrid(1, i_lp).Value.ToString) * k_mz - corx_public + i1c_bt
                k_y = Val(NodeGrid(2, i_lp).Value.ToString) * k_mz - cory_public + i2c_bt
                For i2_sh = 1 To sh_f.MS1.Rows - 1
                    sh_f.MS1.Col = 1
                    sh_f.MS1.Row = i2_sh
                    ' A scheme row with a positive column 1 names a row of sh_bt.MS1. Its absolute
                    ' position is that base point's columns 1 and 2 plus the scheme row's columns
                    ' 2 and 3; rows with zero or non-numeric column 1 are passed over.
                    If Val(sh_f.MS1.Text) > 0 Then
                        sh_bt.MS1.Col = 1
                        sh_bt.MS1.Row = Val(sh_f.MS1.Text)
                        sh_f.MS1.Col = 2
                        i2r_sh = Val(sh_bt.MS1.Text) + Val(sh_f.MS1.Text)
                        'относительные координаты от базового узла
                        sh_bt.MS1.Col = 2
                        sh_f.MS1.Col = 3
                        i2c_sh = Val(sh_bt.MS1.Text) + Val(sh_f.MS1.Text)
                        ' Only an exact integer match counts, and the first matching scheme row
                        ' ends the search for this grid row.
                        If k_x = i2r_sh And k_y = i2c_sh Then
                            sh_f.MS1.Col = 0
                            'копии нет на схеме - нашли подходящую марку на схеме
                            ik(i_lp) = 0
                            NodeGrid(5, i_lp).Value = sh_f.MS1.Text
                            ' Both cells turn green when the scheme mark equals the name-based
                            ' mark of column 4 and coral when they differ; when column 4 is '-',
                            ' both stay LemonChiffon.
                            If NodeGrid(5, i_lp).Value = NodeGrid(4, i_lp).Value Then
                                NodeGrid(5, i_lp).Style.BackColor = Color.PaleGreen
                                NodeGrid(4, i_lp).Style.BackColor = Color.PaleGreen
                            Else
                                If NodeGrid(4, i_lp).Value.ToString = "-" Then
                                    NodeGrid(4, i_lp).Style.BackColor = Color.LemonChiffon
                                Else
                                    NodeGrid(5, i_lp).Style.BackColor = Color.Coral
                                    NodeGrid(4, i_lp).Style.BackColor = Color.Coral
                                End If
                            End If
                            'проверяем наличие копии марки на схеме
                            sh_f.MS1.Col = 0
                            s_bt = sh_f.MS1.Text
                            ' Only the scheme rows directly next to the match are compared, so ik
                            ' becomes 1 only when a row with the same name is adjacent. The
                            ' following row is skipped when the match is the last row, and the
                            ' preceding one when it is row 1.
                            If i2_sh < sh_f.MS1.Rows - 1 Then
                                sh_f.MS1.Row = i2_sh + 1
                                s_tmp = sh_f.MS1.Text
                            Else
                                s_tmp = ""
                            End If
                            If s_bt = s_tmp Then
                                ik(i_lp) = 1 ' есть копия на схеме
                            End If
                            If i2_sh = 1 Then GoTo yes1
                            sh_f.MS1.Row = i2_sh - 1
                            s_tmp = sh_f.MS1.Text
                            If s_bt = s_tmp Then
                                ik(i_lp) = 1 ' есть копия на схеме
                            End If
                            GoTo yes1
                        End If
                    Else
                        'не нашли базовую точку на схеме!!! Почему такое может быть ???(классификация)
                    End If

                Next i2_sh
                ' Reached only when no scheme row matched.
                NodeGrid(5, i_lp).Style.BackColor = Color.LemonChiffon
                NodeGrid(5, i_lp).Value = "-"

            End If

yes1:
        Next i_lp
        ' Restores the grid rows saved before the search.
        If i2r_bt >= 0 Then sh_bt.MS1.Row = i2r_bt
        If i0_sh >= 0 Then sh_f.MS1.Row = i0_sh
yes2:
        ' The message is suppressed while Button3_Click runs this routine.
        If b_soob Then MsgBox("Таблица обновлена", vbInformation, "Ошибка")
    End Sub

    ''' <summary>
    ''' Shows ContextMenuStrip1 only for a right-click on a non-empty cell of column 3, 6 or 7, and
    ''' remembers that cell in i_col and i_row for the menu commands; any other click leaves the
    ''' grid with no context menu.
    ''' </summary>
    Private Sub NodeGrid_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles NodeGrid.CellMouseDown
        NodeGrid.ContextMenuStrip = Nothing
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        NodeGrid.EndEdit()
        i_col = e.ColumnIndex
        i_row = e.RowIndex
        If i_col < 0 Or i_row < 0 Then
            NodeGrid.ContextMenuStrip = Nothing
        ElseIf i_col = 3 Or i_col = 6 Or i_col = 7 Then
            If NodeGrid(i_col, i_row).Value <> Nothing Then
                NodeGrid.ContextMenuStrip = ContextMenuStrip1
                ' Copying to the selected rows is offered only when more than one row is selected.
                If NodeGrid.SelectedRows.Count <= 1 Then
                    m_prim_sel.Enabled = False
                Else
                    m_prim_sel.Enabled = True
                End If
            Else
                NodeGrid.ContextMenuStrip = Nothing
            End If
        End If
    End Sub

    Private Sub m_prim_vse_Click(sender As Object, e As EventArgs) Handles m_prim_vse.Click
        Dim i As Short
        For i = 0 To NodeGrid.Rows.Count - 1
            ' Copies the remembered cell's value into the same column of every row, the source row
            ' included.
            NodeGrid(i_col, i).Value = NodeGrid(i_col, i_row).Value
        Next i
    End Sub

    ''' <summary>
    ''' Validates every row's scenario settings and writes a message into column 8. Only when no
    ''' error was found does it put s_loads_bufer on the clipboard and return control to kombi.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim i_lp, i1_bt, i_row1, i_row0, i2r_sh, i2_sh As Short
        Dim b_err As Boolean = False
        Dim str_temp$
        NodeGrid.EndEdit()
        b_soob = False
        ' Refreshes columns 4 and 5 and ik first, without the message, because every check below
        ' reads them.
        Button2_Click(Button2, New System.EventArgs)
        b_soob = True
        'проверяем наличие повторяющихся узлов и марок
        For i_lp = 0 To NodeGrid.Rows.Count - 1
            ' Column 8 is reset for each row, and later checks overwrite it. A row with several
            ' problems therefore shows only the last one found, while b_err still records them
            ' all.
            NodeGrid(8, i_lp).Value = "нет ошибок"
            NodeGrid(8, i_lp).Style.BackColor = NodeGrid(0, i_lp).Style.BackColor
        Next i_lp
        ' Each pair of rows is compared once, and both rows of a pair get the message. Equal marks
        ' count only when they are not '-', but equal node names always count.
        For i_lp = 0 To NodeGrid.Rows.Count - 1
            For i1_bt = i_lp + 1 To NodeGrid.Rows.Count - 1
                If NodeGrid(4, i_lp).Value = NodeGrid(4, i1_bt).Value And NodeGrid(4, i_lp).Value.ToString <> "-" Then
                    NodeGrid(8, i_lp).Value = "марка по названию встречается в списке больше одного раза"
                    NodeGrid(8, i_lp).Style.BackColor = Color.Coral
                    NodeGrid(8, i1_bt).Value = "марка по названию встречается в списке больше одного раза"
                    NodeGrid(8, i1_bt).Style.BackColor = Color.Coral
                    b_err = True
                End If
                If NodeGrid(0, i_lp).Value = NodeGrid(0, i1_bt).Value Then
                    NodeGrid(8, i_lp).Value = "узел встречается в списке больше одного раза"
                    NodeGrid(8, i_lp).Style.BackColor = Color.Coral
                    NodeGrid(8, i1_bt).Value = "узел встречается в списке больше одного раза"
                    NodeGrid(8, i1_bt).Style.BackColor = Color.Coral
                    b_err = True
                End If
            Next i1_bt
        Next i_lp
        'проверяем сценарии
        For i_lp = 0 To NodeGrid.Rows.Count - 1
            ' Column 7 set while column 6 is empty is an error unless column 7 contains '[2]';
            ' rows with column 6 empty go no further.
            If NodeGrid(6, i_lp).Value = Nothing And NodeGrid(7, i_lp).Value <> Nothing Then
                If InStr(NodeGrid(7, i_lp).Value.ToString, "[2]") <= 0 Then ' если не входит в "укажите базовую точку"
                    NodeGrid(8, i_lp).Value = "не выбран сценарий по нагрузке"
                    NodeGrid(8, i_lp).Style.BackColor = Color.Coral
                    b_err = True
                End If
                Continue For
            End If
            If NodeGrid(6, i_lp).Value = Nothing Then Continue For

            'если задан сценарий по нагрузкам, надо проверять и сценарий по узлу

            'проверка на наличие встроенной средствами программы марки и аналога на схеме
            If InStr(NodeGrid(6, i_lp).Value.ToString, "[1]") > 0 Then
                'проверяем наличие выбранной марки прототипа
                If NodeGrid(3, i_lp).Value = Nothing Then
                    ' With '[1]' in column 6 the row needs a column 3 choice.
                    NodeGrid(8, i_lp).Value = "не выбрана марка прототип"
                    NodeGrid(8, i_lp).Style.BackColor = Color.Coral
                    b_err = True
                End If
                'запоминаем строку таблицы базовой точки
                i_row1 = Form1.PileGrid.Row
                'нет ли уже на схеме марки с таким названием... в таблице на схеме
                Form1.PileGrid.Col = 1
                ' Scans column 1 of Form1.PileGrid; its current row, saved in i_row1, is restored
                ' afterwards, and Ms1ChangeIndex is 1 only during the scan.
                Ms1ChangeIndex = 1
                For i1_bt = 1 To Form1.PileGrid.Rows - 1
                    Form1.PileGrid.Row = i1_bt
                    ' With "[1]", the node name must not already be a mark in column 1 of
                    ' Form1.PileGrid.
                    If Form1.PileGrid.Text = NodeGrid(0, i_lp).Value.ToString Then
                        NodeGrid(8, i_lp).Value = "марка " & Form1.PileGrid.Text & " уже существует"
                        NodeGrid(8, i_lp).Style.BackColor = Color.Coral
                        b_err = True
                        Exit For
                    End If
                Next i1_bt
                If i_row1 > 0 Then Form1.PileGrid.Row = i_row1
                Ms1ChangeIndex = 0
            Else
                'проверяем наличие марки в спецификации по названию здания
                If InStr(NodeGrid(6, i_lp).Value.ToString, "[2]") > 0 Or InStr(NodeGrid(6, i_lp).Value.ToString, "[4]") > 0 Then
                    ' With '[2]' or '[4]' the row needs a mark found by name in column 4.
                    If NodeGrid(4, i_lp).Value = "-" Then
                        NodeGrid(8, i_lp).Value = "не найдена марка по названию"
                        NodeGrid(8, i_lp).Style.BackColor = Color.Coral
                        b_err = True
                    End If
                Else
                    'проверяем наличие марки на схеме
                    If InStr(NodeGrid(6, i_lp).Value.ToString, "[3]") > 0 Or InStr(NodeGrid(6, i_lp).Value.ToString, "[5]") > 0 Then
                        ' With '[3]' or '[5]' the row needs a scheme mark in column 5 and an ik
                        ' other than 1. A column 6 value with none of the five tags also skips the
                        ' base-point checks.
                        If NodeGrid(5, i_lp).Value = "-" Then
                            NodeGrid(8, i_lp).Value = "не найдена марка по схеме"
                            NodeGrid(8, i_lp).Style.BackColor = Color.Coral
                            b_err = True
                        End If
                        ' проверяем наличие двух и более таких марок на схеме
                        If ik(i_lp) = 1 Then
                            NodeGrid(8, i_lp).Value = "марка имеет копии на схеме"
                            NodeGrid(8, i_lp).Style.BackColor = Color.Coral
                            b_err = True
                        End If
                    Else
                        'здесь попадаем, если уже проверили и отметили марку на схеме как неправильную
                        ' или уже добавленную на схему как отсутствующую
                        ' или встроенная зранее.
                        GoTo zk
                    End If
                End If
            End If
            'проверяем привязку базовой точки
            If NodeGrid(7, i_lp).Value = Nothing Then GoTo zk
            ' Column 7 empty or containing '[2]' ends the row's checks; any other value requires
            ' both a node number and a base point to be chosen.
            If InStr(NodeGrid(7, i_lp).Value.ToString, "[2]") > 0 Then Continue For
            If NodeNumberComboBox.SelectedIndex < 0 Or (BaseNodeComboBox.SelectedIndex < 0) Then
                'проверяем наличие выбора узла и базовой точки
                NodeGrid(8, i_lp).Value = "не задана привязка базовой точки к узлу"
                NodeGrid(8, i_lp).Style.BackColor = Color.Coral
                b_err = True
            Else
                'проверяем ... если не встроенная в программу, по номеру узла... это уже проверее
                'проверяем номер марки на наличие в схеме
                If InStr(NodeGrid(7, i_lp).Value.ToString, "[1]") > 0 Then
                    ' With '[1]' in column 7 the row needs coordinates, and no scheme row may
                    ' already sit at them, which Button2_Click marks with an ik of 0 or 1.
                    If NodeGrid(1, i_lp).Value = "-" Then
                        NodeGrid(8, i_lp).Value = "нет координат для узла"
                        NodeGrid(8, i_lp).Style.BackColor = Color.Coral
                        b_err = True
                    Else
                        If ik(i_lp) >= 0 Then
                            NodeGrid(8, i_lp).Value = "по заданным координатам марка уже размещена на схеме"
                            NodeGrid(8, i_lp).Style.BackColor = Color.Coral
                            b_err = True
                        Else
                            'проверяем наличие марки на схеме
                            If InStr(NodeGrid(7, i_lp).Value.ToString, "[1]") > 0 Then
                                ' Only with '[1]', '[2]' or '[4]' in column 6 is the scheme
                                ' searched by name: the node name itself for '[1]', otherwise the
                                ' column 4 mark.
                                If InStr(NodeGrid(6, i_lp).Value.ToString, "[1]") > 0 Or InStr(NodeGrid(6, i_lp).Value.ToString, "[2]") > 0 _
                                    Or InStr(NodeGrid(6, i_lp).Value.ToString, "[4]") > 0 Then
                                    'проверяем наличие марки на схеме (или встроеной средствами саПРи)
                                    If InStr(NodeGrid(6, i_lp).Value.ToString, "[1]") > 0 Then
                                        str_temp = NodeGrid(0, i_lp).Value.ToString
                                    Else
                                        str_temp = NodeGrid(4, i_lp).Value.ToString
                                    End If
                                    i_row1 = sh_bt.MS1.Row
                                    i_row0 = sh_f.MS1.Row
                                    'проверяем наличие готового плана
                                    i2r_sh = 0
                                    i1_bt = 0
                                    ' Walks the sh_f.MS1 rows with that name in column 0. A row
                                    ' with a non-zero column 1 is an error, and so is a second row
                                    ' with the name; either one stops the walk.
                                    For i2_sh = 1 To sh_f.MS1.Rows - 1
                                        sh_f.MS1.Col = 0
                                        sh_f.MS1.Row = i2_sh
                                        If str_temp = sh_f.MS1.Text Then
                                            i2r_sh = i2r_sh + 1
                                            sh_f.MS1.Col = 1
                                            If Val(sh_f.MS1.Text) <> 0 Then
                                                i1_bt = 1
                                            End If
                                        End If
                                        If i1_bt = 1 Then
                                            NodeGrid(8, i_lp).Value = "марка " & str_temp & " уже размещена на схеме"
                                            NodeGrid(8, i_lp).Style.BackColor = Color.Coral
                                            b_err = True
                                            Exit For
                                        Else
                                            If i2r_sh > 1 Then
                                                NodeGrid(8, i_lp).Value = "марка " & str_temp & " имеет копии на схеме"
                                                NodeGrid(8, i_lp).Style.BackColor = Color.Coral
                                                b_err = True
                                                Exit For
                                            End If
                                        End If
                                    Next i2_sh
                                    'восстанавливаем позицию в таблицах
                                    If i_row1 >= 0 Then sh_bt.MS1.Row = i_row1
                                    ' Puts both scheme grids back on the rows saved before the
                                    ' walk.
                                    If i_row0 >= 0 Then sh_f.MS1.Row = i_row0
                                End If
                            End If
                        End If
                    End If
                End If
            End If
zk:
        Next i_lp

        ' Any error leaves the form open with the messages in column 8.
        If b_err Then
            MsgBox("В таблице не заданы все данные для выполнения сценариев.", vbExclamation, "Сценарии")
        Else

            ' Only the clipboard write is covered by the handler; on failure er1 shows a message
            ' and the form stays open with b_loads unchanged.
            On Error GoTo er1

            My.Computer.Clipboard.SetText(s_loads_bufer)

            On Error GoTo 0
            ' b_loads is set before kombi.Timer1 is enabled. The form is hidden rather than
            ' closed, so FormClosing does not empty s_loads_bufer.
            b_loads = True
            kombi.Timer1.Enabled = True
            Me.Visible = False
            kombi.Activate()
        End If
        ' Keeps the success path from falling into the error handler below.
        Exit Sub
er1:
        MsgBox("Ошибка доступа к буферу обмена.", vbCritical, "Буфер обмена")
        On Error GoTo 0
    End Sub


    ''' <summary>
    ''' Rotates every row's X and Y clockwise about (0,0) by an angle entered in degrees. Each point
    ''' becomes a distance and a bearing measured clockwise from the +Y axis; the angle is added to
    ''' the bearing and the point is converted back with X from sin and Y from cos.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim k_tmp As Short
        Dim str_ang$
        k_tmp = MsgBox("Команда выполняет поворот координат на заданный угол по часовой стрелке вокруг точки с координатами 0,0. Продолжить выполнение команды ?",
                        vbYesNo + vbQuestion, "Поворот")
        If k_tmp = vbNo Then Exit Sub
        str_ang = InputBox("Задайте угол поворота от 0 до 360 градусов:", "Поворот")
        ' Only the first comma becomes a dot, since Val reads only a dot as the decimal separator.
        ' An empty answer, as from Cancel, gives 0, so the loop still runs and only rewrites the
        ' coordinates in the current format.
        k_tmp = InStr(1, str_ang, ",")
        If k_tmp > 0 Then str_ang = Strings.Left(str_ang, k_tmp - 1) & "." & Strings.Right(str_ang, Len(str_ang) - k_tmp)
        If Val(str_ang) < 0 Or Val(str_ang) > 360 Then
            MsgBox("Заданное значение вне диапазона 0-360.", vbExclamation, "Поворот")
            Exit Sub
        End If
        Dim dxx_tmp, dyy_tmp As Single
        Dim dgip_tmp As Double
        Dim ugo_tmp, ugo1_tmp As Single
        Dim i_tmp1 As Short
        i_tmp1 = NodeGrid.Rows.Count - 1
        For k_tmp = 0 To i_tmp1
            dxx_tmp = Val(NodeGrid(1, k_tmp).Value.ToString)
            dyy_tmp = Val(NodeGrid(2, k_tmp).Value.ToString)
            ' Points at the origin are left as they are, including rows whose coordinates are '-'
            ' and so read as 0 by Val.
            If dxx_tmp = 0 And dyy_tmp = 0 Then
                Continue For
            End If
            If dyy_tmp <> 0 Then
                ' |y| / cos(atan(|x|/|y|)) equals sqrt(x² + y²); for (3, -4) it gives 5.
                dgip_tmp = (Math.Abs(dyy_tmp) / Math.Cos(Math.Atan(Math.Abs(dxx_tmp) / Math.Abs(dyy_tmp))))
            Else
                dgip_tmp = Math.Abs(dxx_tmp)
            End If
            ugo_tmp = 0 : ugo1_tmp = 0

            ' The bearing is built per quadrant as the point's angle from the preceding axis plus
            ' that axis's bearing. For (3, -4) rotated by 0, atan(4/3) ≈ 0.927 plus π/2 gives ≈
            ' 2.498, so sin·5 = 3 and cos·5 = -4.
            If dyy_tmp <> 0 Then
                If dyy_tmp > 0 And dxx_tmp >= 0 Or dyy_tmp < 0 And dxx_tmp <= 0 Then
                    ugo_tmp = (Val(str_ang) * 3.14159265358979 / 180) + Math.Atan(Math.Abs(dxx_tmp) / Math.Abs(dyy_tmp))
                Else
                    If dxx_tmp <> 0 Then
                        ugo_tmp = (Val(str_ang) * 3.14159265358979 / 180) + Math.Atan(Math.Abs(dyy_tmp) / Math.Abs(dxx_tmp))
                    End If
                    ugo1_tmp = 1
                End If
                If dyy_tmp < 0 And dxx_tmp > 0 Then ugo_tmp = ugo_tmp + 3.14159265358979 / 2
                If dyy_tmp < 0 And dxx_tmp <= 0 Then ugo_tmp = ugo_tmp + 3.14159265358979
                If dyy_tmp > 0 And dxx_tmp < 0 Then ugo_tmp = ugo_tmp + 3.14159265358979 * 3 / 2
                If ugo1_tmp = 1 And dxx_tmp = 0 Then GoTo zk
                GoTo yes
            Else
                ' On the X axis the bearing is π/2 for positive X and 3π/2 for negative X before
                ' the angle is added; (3, 0) rotated by 90 gets bearing π and becomes (0, -3).
                ugo_tmp = (Val(str_ang) * 3.14159265358979 / 180) + 3.14159265358979 / 2
                If dxx_tmp < 0 Then ugo_tmp = ugo_tmp + 3.14159265358979
                GoTo yes
zk:
                ugo_tmp = ugo_tmp + (Val(str_ang) * 3.14159265358979 / 180) + 3.14159265358979 Mod (2 * 3.14159265358979)

            End If
yes:
            ' Metres are written with one to three decimals, with any comma replaced by a dot, and
            ' millimetres as whole numbers; with neither radio checked the cells keep their old
            ' values.
            dxx_tmp = Math.Sin(ugo_tmp) * dgip_tmp
            If MetersRadio.Checked Then
                NodeGrid(1, k_tmp).Value = Format(dxx_tmp, "0.0##")
                NodeGrid(1, k_tmp).Value = Replace(NodeGrid(1, k_tmp).Value.ToString, ",", ".")
            End If
            If MillimetersRadio.Checked Then NodeGrid(1, k_tmp).Value = Format(dxx_tmp, "0")
            dyy_tmp = Math.Cos(ugo_tmp) * dgip_tmp
            If MetersRadio.Checked Then
                NodeGrid(2, k_tmp).Value = Format(dyy_tmp, "0.0##")
                NodeGrid(2, k_tmp).Value = Replace(NodeGrid(2, k_tmp).Value.ToString, ",", ".")
            End If
            If MillimetersRadio.Checked Then
                NodeGrid(2, k_tmp).Value = Format(dyy_tmp, "0")

            End If
        Next k_tmp
        MsgBox("Поворот выполнен успешно", vbInformation, "Поворот")

    End Sub


    Private Sub table_k_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Works like m_prim_vse_Click but only for rows whose column 0 cell is selected.
    ''' </summary>
    Private Sub m_prim_sel_Click(sender As Object, e As EventArgs) Handles m_prim_sel.Click
        Dim i As Short
        For i = 0 To NodeGrid.Rows.Count - 1

            If NodeGrid(0, i).Selected Then
                NodeGrid(i_col, i).Value = NodeGrid(i_col, i_row).Value
            End If
        Next i

    End Sub


End Class
