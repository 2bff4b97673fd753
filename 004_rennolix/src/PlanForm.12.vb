' Moves working files between the temp folder stempdir_ and user-chosen paths, reports soil-volume
' totals, and lets FiguresGrid switch the visibility marker and colour of 3D figures. Figures are
' linked to grid rows through their Ige text, whose leading number is the row index. Timer2_Tick
' saves a scaled copy of DrawingPanel's image to stempdir_, and WrIndex is shared with the export
' handler. ToolStripButton48_Click checks pile-cap data in Form1.PileGrid and sh_f.MS1, then
' writes an export file in one of two ways. It either calls Button2_Click while file_g is open, or
' hands the path to Form1.Timer19 and waits for it, pumping messages.
Imports System.IO
Partial Class PlanForm
    Inherits System.Windows.Forms.Form

    Public WithEvents Cdia1Color As System.Windows.Forms.ColorDialog
    Public WithEvents getfileSave As System.Windows.Forms.SaveFileDialog
    Public WithEvents getfileOpen As System.Windows.Forms.OpenFileDialog
    Public WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Public WithEvents Timer2 As System.Windows.Forms.Timer

    ''' <summary>
    ''' Copies stempdir_'s 3dgm.3d$ to the path picked in the save dialog. Both dialogs get the same
    ''' title and filter, and the open dialog's FileName is set to the chosen name so it offers that
    ''' name next time.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Dim stemp1 As String

        getfileOpen.Title = "Cохранение файла"
        getfileSave.Title = "Cохранение файла"
        getfileOpen.Filter = "Фаилы (*.3dg)|*.3dg"
        getfileSave.Filter = "Фаилы (*.3dg)|*.3dg"
        If getfileSave.ShowDialog <> Windows.Forms.DialogResult.OK Then Return
        getfileOpen.FileName = getfileSave.FileName

        ' Error handling is off for the empty-name check, so handler 1 covers only FileCopy; a
        ' failed copy shows the write-error box instead of raising.
        On Error GoTo 0
        stemp1 = getfileOpen.FileName
        If stemp1 = "" Then Return
        On Error GoTo 1
        FileCopy(stempdir_ + "3dgm.3d$", stemp1)
        On Error GoTo 0
        Exit Sub
1:
        MsgBox("Ошибка записи файла.", 16, "Ошибка")
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Shows soil volumes only when GlControl1 is visible. Otherwise it offers to load: reply 6 is
    ''' Yes from the 48+4 (warning, Yes/No) style, and bload is True just for the Button2_Click
    ''' call.
    ''' </summary>
    Private Sub Button1_Click_1(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim stemp1 As String
        Dim ds As Single = 0
        On Error GoTo 1

        If GlControl1.Visible = False Then
            Dim zap As Int16
            zap = MsgBox("Объем грунта доступен после построения или загрузки котлована. Загрузить последний построенный 3d-массив ?", 48 + 4, "Грунт")
            If zap = 6 Then
                bload = True
                Button2_Click(Button2, New System.EventArgs)
                bload = False
            End If
            Exit Sub
        End If

        ' Lists the first _extraCount label/value pairs and sums them in ds. For example, 12.5 and
        ' 3.25 print as "12.5" and "3.25", and the total as "15.75"; "0.0###" keeps one to four
        ' decimals. Any runtime error here goes to label 1.
        stemp1 = "Объем разработанного грунта для последнего построенного (загруженного) котлована (м3):" + vbCrLf + vbCrLf
        Dim i As Int16
        For i = 0 To _extraCount - 1
            stemp1 = stemp1 + _extraLabels(i) + " = " + Format(_extraValues(i), "0.0###") + vbCrLf
            ds += _extraValues(i)
        Next i
        stemp1 = stemp1 + vbCrLf + "Итого: " + Format(ds, "0.0###") + vbCrLf
        MsgBox(stemp1, 64, "Разработка грунта")

        On Error GoTo 0
        Exit Sub
1:
        MsgBox("Объем грунта доступен после построения котлована.", 48, "Грунт")
        On Error GoTo 0
    End Sub


    Private Sub TrackBar5_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles TrackBar5.MouseMove

    End Sub

    Private Sub TrackBar5_Scroll(sender As System.Object, e As System.EventArgs) Handles TrackBar5.Scroll

    End Sub


    ''' <summary>
    ''' Snaps the current cell back to column 0 of the same row.
    ''' </summary>
    Private Sub dg1_CellClick1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        FiguresGrid.CurrentCell = FiguresGrid.Item(0, FiguresGrid.CurrentCell.RowIndex)
    End Sub

    ''' <summary>
    ''' Does nothing while GlControl1 is hidden. Column 1 toggles "Да"/"Нет", and "Нет" is painted
    ''' red. Column 2 picks a colour for the row's figures and for BoreholeForm.SoilGrid.
    ''' </summary>
    Private Sub dg1_CellDoubleClick1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FiguresGrid.CellDoubleClick
        If GlControl1.Visible = False Then Exit Sub
        If FiguresGrid.CurrentCell.ColumnIndex = 1 Then
            If FiguresGrid.CurrentCell.Value.ToString = "Да" Then
                FiguresGrid.CurrentCell.Value = "Нет"
                FiguresGrid.CurrentCell.Style.BackColor = Color.Red
            Else
                FiguresGrid.CurrentCell.Value = "Да"
                FiguresGrid.CurrentCell.Style.BackColor = Color.White
            End If
            ' Rewrites Ige for each v- and z-named figure whose Val(Ige) equals the row index,
            ' adding "+" or "-". Val reads only the leading number, so " 3+" still matches row 3.
            ' Str pads non-negative numbers with a space, so row 3 becomes " 3+".
            Dim fig As ThreeDlib.Figures.Figure
            For Each fig In figures
                If fig IsNot Nothing Then
                    If Strings.Left(fig.Name, 1) = "v" Then
                        If Val(fig.Ige) = FiguresGrid.CurrentCell.RowIndex Then
                            If FiguresGrid.CurrentCell.Value.ToString = "Да" Then
                                fig.Ige = Str(FiguresGrid.CurrentCell.RowIndex) & "+"
                            Else
                                fig.Ige = Str(FiguresGrid.CurrentCell.RowIndex) & "-"
                            End If
                        End If
                    End If

                    If Strings.Left(fig.Name, 1) = "z" Then
                        If Val(fig.Ige) = FiguresGrid.CurrentCell.RowIndex Then
                            If FiguresGrid.CurrentCell.Value.ToString = "Да" Then
                                fig.Ige = Str(FiguresGrid.CurrentCell.RowIndex) & "+"
                            Else
                                fig.Ige = Str(FiguresGrid.CurrentCell.RowIndex) & "-"
                            End If
                        End If
                    End If
                End If
            Next fig


        End If

        If FiguresGrid.CurrentCell.ColumnIndex = 2 Then

            Cdia1Color.ShowDialog()
            FiguresGrid.CurrentCell.Style.BackColor = Cdia1Color.Color

            '5 цвет
            Dim tmp1, tmp2 As Int16

            tmp1 = BoreholeForm.SoilGrid.Row
            tmp2 = BoreholeForm.SoilGrid.Col

            BoreholeForm.SoilGrid.Col = 13
            ' SoilGrid rows are offset by one from grid rows. Row and Col are saved and restored
            ' because the cell is addressed through the cursor.
            BoreholeForm.SoilGrid.Row = FiguresGrid.CurrentCell.RowIndex + 1
            BoreholeForm.SoilGrid.CellBackColor = FiguresGrid.CurrentCell.Style.BackColor

            BoreholeForm.SoilGrid.Row = tmp1
            BoreholeForm.SoilGrid.Col = tmp2

            Dim fig As ThreeDlib.Figures.Figure

            For Each fig In figures
                If fig IsNot Nothing Then
                    If Strings.Left(fig.Name, 1) = "v" Or Strings.Left(fig.Name, 1) = "p" Or Strings.Left(fig.Name, 1) = "z" Then
                        If Val(fig.Ige) = FiguresGrid.CurrentCell.RowIndex Then
                            ' Alpha is 255 - 255*TrackBar8.Value/100. For example, 40 gives 153, 0
                            ' gives opaque 255, and 100 gives 0. The track bar must stay within
                            ' 0..100, because FromArgb rejects values outside 0..255.
                            fig.Color = Color.FromArgb(255 - 255 * TrackBar8.Value / 100, FiguresGrid.CurrentCell.Style.BackColor.R, FiguresGrid.CurrentCell.Style.BackColor.G, FiguresGrid.CurrentCell.Style.BackColor.B)

                        End If
                    End If
                End If
            Next fig

        End If
        ' Redraws the 3D view, then moves the selection back to column 0 so the same colour or
        ' flag cell must be chosen again.
        GlControl1.Invalidate()

        FiguresGrid.CurrentCell = FiguresGrid.Item(0, FiguresGrid.CurrentCell.RowIndex)
    End Sub

    ''' <summary>
    ''' Sets Ibor to 1 or 0 on every v- and z-named figure, following CheckBox8, and then redraws.
    ''' </summary>
    Private Sub CheckBox8_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox8.CheckedChanged
        ' The figures are changed only while IsLoaded is True.
        If IsLoaded = False Then Exit Sub
        Dim fig As ThreeDlib.Figures.Figure

        For Each fig In figures
            If fig IsNot Nothing Then
                If Strings.Left(fig.Name, 1) = "v" Then
                    If CheckBox8.Checked = True Then fig.Ibor = 1 Else fig.Ibor = 0
                End If

                If Strings.Left(fig.Name, 1) = "z" Then
                    If CheckBox8.Checked = True Then fig.Ibor = 1 Else fig.Ibor = 0
                End If
            End If
        Next fig


        GlControl1.Invalidate()

    End Sub

    Private Sub ToolStripButton501_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton501.Click

        ' _isCot is True only for the duration of the ris() call and is reset afterwards.
        _isCot = True

        ris()

        _isCot = False
    End Sub

    ''' <summary>
    ''' Copies the chosen .3dk file into stempdir_ as 3dgm.3k$, the same working file that
    ''' Button4_Click saves out.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        Dim stemp1 As String

        'выбор и открытие файла
        getfileOpen.Title = "Открытие файла"
        getfileOpen.Filter = "Фаилы (*.3dk)|*.3dk"

        If getfileOpen.ShowDialog <> Windows.Forms.DialogResult.OK Then Return

        On Error GoTo 0
        stemp1 = getfileOpen.FileName
        If stemp1 = "" Then Return
        On Error GoTo 1


        FileCopy(stemp1, stempdir_ + "3dgm.3k$")

        On Error GoTo 0
        Exit Sub

1:
        MsgBox("Ошибка копирования файла.", 16, "Ошибка")
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Reverse of Button5_Click: copies stempdir_'s 3dgm.3k$ to the chosen path, with the same
    ''' error handling as Button3_Click.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Dim stemp1 As String

        getfileOpen.Title = "Cохранение файла"
        getfileSave.Title = "Cохранение файла"
        getfileOpen.Filter = "Фаилы (*.3dk)|*.3dk"
        getfileSave.Filter = "Фаилы (*.3dk)|*.3dk"
        If getfileSave.ShowDialog <> Windows.Forms.DialogResult.OK Then Return
        getfileOpen.FileName = getfileSave.FileName


        On Error GoTo 0
        stemp1 = getfileOpen.FileName
        If stemp1 = "" Then Return
        On Error GoTo 1
        FileCopy(stempdir_ + "3dgm.3k$", stemp1)
        On Error GoTo 0
        Exit Sub
1:
        MsgBox("Ошибка записи файла.", 16, "Ошибка")
        On Error GoTo 0
    End Sub

    Private Sub Timer2_Tick(sender As System.Object, e As System.EventArgs) Handles Timer2.Tick
        ' Disabling the timer first makes each enable fire only one tick.
        Timer2.Enabled = False
        ToolStripButton23_Click(ToolStripButton23, New System.EventArgs)

        Dim ix, iy As Int16
        Dim zap As Short
        Dim zoom As Single = 1

        ix = DrawingPanel.ClientRectangle.Width
        iy = DrawingPanel.ClientRectangle.Height

        ' Caps the bitmap width at 650 px and keeps the aspect ratio. A 1300x800 panel gives zoom
        ' 2 and a 650x400 bitmap; a panel 650 px wide or less keeps zoom 1.
        If ix > 650 Then zoom = ix / 650

        ix = ix / zoom
        iy = iy / zoom


        Dim oBitMap1 As System.Drawing.Bitmap

        oBitMap1 = New System.Drawing.Bitmap(CType(ix, Integer), CType(iy, Integer))

        Dim gr1 As System.Drawing.Graphics

        gr1 = System.Drawing.Graphics.FromImage(oBitMap1)

        gr1.DrawImage(DrawingPanel.Image, New Rectangle(0, 0, ix, iy), New Rectangle(0, 0, DrawingPanel.ClientRectangle.Width, DrawingPanel.ClientRectangle.Height), GraphicsUnit.Pixel)
        gr1.Dispose()


        ' -10 means "not found". If FileLen fails, handler 6 resumes with sjon still -10, and a
        ' failing Kill then reaches label 5, which resumes straight into the save. A real length
        ' in sjon means the file existed but could not be deleted.
        Dim sjon As Integer = -10
        On Error GoTo 6
        sjon = FileLen(stempdir_ & "$$$pic3.bmp")
        On Error GoTo 5
        Kill(stempdir_ & "$$$pic3.bmp")
61:
        oBitMap1.Save(stempdir_ & "$$$pic3.bmp")
        WrIndex = 0
        oBitMap1.Dispose()
        Exit Sub
6:
        Resume Next
5:
        ' Non-admins are offered Kill_file.exe, started with the runas verb; reply 6 is Yes.
        ' Admins only get a notice.
        If sjon <> -10 Then
            If b_admin = False Then
                zap = MsgBox(Err.Description + " Ошибка удаления файла " + stempdir_ + "$$$pic3.bmp. Для формирования отчета запустить удаление файла с правами администратора ?", 32 + 4, "Отчет")
                If zap = 6 Then
                    Dim proc As System.Diagnostics.Process = System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo() With {.FileName = stempdir_ + "Kill_file.exe", .Arguments = "$$$pic3.bmp", .Verb = "runas"})
                    ' This resumes at the save once the started process has exited. If the user
                    ' declines, or the user is admin, the method ends
                    ' without saving the bitmap.
                    If proc IsNot Nothing Then proc.WaitForExit()
                    Resume 61
                End If
            Else
                zap = MsgBox(Err.Description + " Ошибка удаления файла " + stempdir_ + "$$$pic3.bmp", 48, "Отчет")
            End If
        Else
            Resume Next
        End If
        ' Releases the bitmap on the paths that end without saving.
        oBitMap1.Dispose()

    End Sub

    ''' <summary>
    ''' Exact, case-sensitive match against the MarkComboBox items, which ToolStripButton48_Click
    ''' fills from sh_f.MS1. An empty list gives False.
    ''' </summary>
    Private Function check_name(ByVal s_ch_nmae As String) As Boolean
        Dim i As Int16
        For i = 0 To MarkComboBox.Items.Count - 1
            If s_ch_nmae = MarkComboBox.Items(i).ToString Then Return True
        Next i
        Return False
    End Function


    ''' <summary>
    ''' If b_revitplan is set, it is cleared and the mode dialog is skipped, reusing the row targets
    ''' already stored. Otherwise the form is disabled and the revit form is shown. Messages are
    ''' pumped until something re-enables this form, so that form must set Enabled back.
    ''' </summary>
    Private Sub ToolStripButton48_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton48.Click
        Dim i, y As Int16
        Dim nom As Int16
        Dim b_load1 As Boolean = False
        Dim b_stena1 As Boolean = False

        Dim fname As String
        Dim kol_baz As Long
        Dim b_arr() As Byte
        Dim bx As Int16
        Dim ij As Long
        Dim ibaz As Int16

        If b_revitplan Then
            b_revitplan = False
        Else

            Me.Enabled = False
            i_revit = 0
            revit.Show()
            While Me.Enabled = False
                Application.DoEvents()
            End While

            ' i_revit 0 ends here. Only 1 and -1 take the Else branch below; any other nonzero
            ' value goes to j456.
            If i_revit = 0 Then Exit Sub

            If i_revit <> 1 And i_revit <> -1 Then
            Else

                getfileOpen.Title = "Cохранение файла"
                getfileSave.Title = "Cохранение файла"
                getfileOpen.Filter = "Фаилы (*.rtr)|*.rtr"
                getfileSave.Filter = "Фаилы (*.rtr)|*.rtr"
                If getfileSave.ShowDialog <> Windows.Forms.DialogResult.OK Then Return
                getfileOpen.FileName = getfileSave.FileName

                On Error GoTo 0
                fname = getfileOpen.FileName
                If fname = "" Then Return

                ' The file is overwritten and starts with "G" for 1 or "T" for -1. file_g stays
                ' open while Button2_Click runs with _autoAnswer and bload set, and is closed
                ' after those flags are cleared.
                file_g = My.Computer.FileSystem.OpenTextFileWriter(fname, False)
                If i_revit = 1 Then  'выгрузка в revit
                    file_g.WriteLine("G")
                End If
                If i_revit = -1 Then  'выгрузка в revit
                    file_g.WriteLine("T")
                End If
                _autoAnswer = True

                bload = True
                b_err = False
                Button2_Click(Button2, New System.EventArgs)
                _autoAnswer = False
                bload = False

                file_g.Close()


                ' Rewrites every byte: even positions get +3 and odd positions -3, wrapped into
                ' 0..255. For example, 254 at index 0 becomes 1, and 1 at index 1 becomes 254.
                ' Int16 holds the sum before wrapping. An empty file gives an upper bound of -1,
                ' so nothing runs.
                b_arr = My.Computer.FileSystem.ReadAllBytes(fname)
                kol_baz = b_arr.GetUpperBound(0)
                bx = 3

                For ij = 0 To kol_baz
                    ibaz = b_arr(ij)
                    ibaz = ibaz + bx
                    If ibaz > 255 Then ibaz = ibaz - 256
                    If ibaz < 0 Then ibaz = ibaz + 256


                    If bx = 3 Then
                        bx = -3
                    Else
                        bx = 3
                    End If
                    b_arr(ij) = ibaz
                Next ij

                My.Computer.FileSystem.WriteAllBytes(fname, b_arr, False)


                GoTo j43  'скопировать файлы
            End If

            GoTo j456

j43:
            ' Copies two fixed files from sdir_ next to the output. Success is reported only if
            ' b_err is still False after Button2_Click.
            FileCopy(sdir_ & "Zenmetro-geo_3.rfa", Path.GetDirectoryName(fname) & "\Zenmetro-geo_3.rfa")
            FileCopy(sdir_ & "Zenmetro-geo_4.rfa", Path.GetDirectoryName(fname) & "\Zenmetro-geo_4.rfa")

            If b_err = False Then MsgBox("Генерация успешно завершена.", 64, "Импорт в Revit")

            Exit Sub
j456:

            'ростверки
            If Form1.PileGrid.Rows - 1 = 0 Then
                MsgBox("Не заданы ростверки.", 32, "Экспорт в Revit")
                Exit Sub
            End If

            ' |i_revit| 2 maps to nom 6 and 3 to nom 7. nom 7 sets b_revitplan and exits, so the
            ' next click takes the first branch with the picked row.
            If Math.Abs(i_revit) = 2 Then nom = 6
            If Math.Abs(i_revit) = 3 Then
                nom = 7
            End If

            If nom = 7 Then  'ленточный ростверк
                MsgBox("Выберите на схеме ростверк для экспорта в Revit....", 64, "Экспорт в Revit")
                b_revitplan = True
                Exit Sub
            End If

            If nom <> 6 Then Exit Sub
            ' Resetting i_torevitstr_ms1 to -1 makes the checks below scan every PileGrid row
            ' instead of a single one.
            s_torevit_name = ""
            i_torevitstr_sh = -1

            i_torevitstr_ms1 = -1
        End If


        'проверяем наименования сечений подколонников
        MarkComboBox.Items.Clear()

        Dim ir1 As Int16
        ir1 = sh_f.MS1.Row

        For i = 1 To sh_f.MS1.Rows - 1
            sh_f.MS1.Row = i
            sh_f.MS1.Col = 1
            If InStr(sh_f.MS1.Text, "*") >= 1 And Val(sh_f.MS1.Text) = 0 Then
                sh_f.MS1.Col = 0
                MarkComboBox.Items.Add(sh_f.MS1.Text)
            End If

        Next i

        If ir1 > 1 Then sh_f.MS1.Row = ir1

        ' Ms1ChangeIndex is 1 while PileGrid's cursor is moved in these scans and 0 after.
        Ms1ChangeIndex = 1
        Form1.PileGrid.Col = 0
        y = Form1.PileGrid.Row
        ' A mark with "!" that is not listed in MarkComboBox sets b_stena1, and export stops with
        ' the load-combination message below.
        If i_torevitstr_ms1 <> -1 Then
            Form1.PileGrid.Row = i_torevitstr_ms1
            i = i_torevitstr_ms1
            If InStr(Form1.PileGrid.Text, "!") > 0 And check_name(Form1.PileGrid.Text) = False Then b_stena1 = True

            ' Characters 67-68 of sros(row, 93) are read as a number. Above 2, the row is exported
            ' without reinforcement and the notice appears once, guarded by b_load1.
            If Val(Mid(sros(Form1.PileGrid.Row, 93), 67, 2)) > 2 And b_load1 = False Then
                'ленточный ростверк
                MsgBox("Экспорт в Revit ленточных ростверков выполняется без армирования ростверка.", 64, "Экспорт в Revit")
                b_load1 = True
            End If

            ' Marks containing / \ * or | stop the export.
            If InStr(Form1.PileGrid.Text, "/") > 0 Or InStr(Form1.PileGrid.Text, "\") > 0 Or InStr(Form1.PileGrid.Text, "*") > 0 Or InStr(Form1.PileGrid.Text, "|") > 0 Then  'недопустимые символы
                MsgBox("В названии марки" + Form1.PileGrid.Text + " присутствуют недопустимые символы: /|\*.", 48, "Экспорт в Revit")
                Exit Sub
            End If

        Else

            For i = 1 To Form1.PileGrid.Rows - 1
                Form1.PileGrid.Row = i
                If InStr(Form1.PileGrid.Text, "!") > 0 And check_name(Form1.PileGrid.Text) = False Then
                    b_stena1 = True
                    Exit For
                End If
                If InStr(Form1.PileGrid.Text, "/") > 0 Or InStr(Form1.PileGrid.Text, "\") > 0 Or InStr(Form1.PileGrid.Text, "*") > 0 Or InStr(Form1.PileGrid.Text, "|") > 0 Then  'недопустимые символы
                    MsgBox("В названии марки" + Form1.PileGrid.Text + " присутствуют недопустимые символы: /|\*.", 48, "Экспорт в Revit")
                    Exit Sub
                End If
            Next i
        End If
        Form1.PileGrid.Col = 1

        Ms1ChangeIndex = 0
        If y > 0 Then Form1.PileGrid.Row = y
        If b_stena1 = True Then
            MsgBox("Не выполнен расчет ростверка " + sros(i, 1) + " на все комбинации нагрузок.", 48, "Экспорт в Revit")
            Exit Sub
        End If

        Ms1ChangeIndex = 1
        y = Form1.PileGrid.Row
        Form1.PileGrid.Col = 1
        ' With a target row, i is forced to that row and the loop ends after one pass. Rows whose
        ' mark check_name finds, and negative i_revit, skip the reinforcement checks.
        For i = 1 To Form1.PileGrid.Rows - 1
            If i_torevitstr_ms1 >= 0 Then
                i = i_torevitstr_ms1
            End If
            Form1.PileGrid.Row = i
            If Val(Mid(sros(Form1.PileGrid.Row, 93), 67, 2)) > 2 Then  'ленточный ростверк()
                GoTo jj123
            End If
            DbkIndex = IsfmTable(i, 4)
            idak = IsfmTable(i, 2)
            DbpkIndex = IsfmTable(i, 12)
            idapk = IsfmTable(i, 10)
            DaIndex = IsfmTable(Form1.PileGrid.Row, 1)
            DbIndex = IsfmTable(Form1.PileGrid.Row, 3)
            idap = IsfmTable(Form1.PileGrid.Row, 9)
            DbpIndex = IsfmTable(Form1.PileGrid.Row, 11)
            If check_name(Form1.PileGrid.Text) = True Then GoTo j77
            If i_revit < 0 Then GoTo j77
            ' IsfmTable columns 4, 2, 1 and 3 must be positive when sros column 44 is above 0, and
            ' columns 12, 10, 9 and 11 must always be positive. Otherwise export stops for that
            ' row.
            If (DbkIndex <= 0 Or idak <= 0 Or DaIndex <= 0 Or DbIndex <= 0) And Val(sros(Form1.PileGrid.Row, 44)) > 0 Then
                MsgBox("Не выполнен расчет армирования подколонника в ростверке " + sros(i, 1), 48, "Экспорт в Revit")
                Exit Sub
            End If
            If DbpkIndex <= 0 Or idapk <= 0 Or idap <= 0 Or DbpIndex <= 0 Then
                MsgBox("Не выполнен расчет армирования плитной части в ростверке " + sros(i, 1), 48, "Экспорт в Revit")
                Exit Sub
            End If
jj123:
j77:
            If i_torevitstr_ms1 >= 0 Then
                Exit For
            End If
        Next i

        If y > 0 Then Form1.PileGrid.Row = y
        Ms1ChangeIndex = 0

        getfileOpen.Title = "Cохранение файла"
        getfileSave.Title = "Cохранение файла"
        getfileOpen.Filter = "Фаилы (*.rtr)|*.rtr"
        getfileSave.Filter = "Фаилы (*.rtr)|*.rtr"
        If getfileSave.ShowDialog <> Windows.Forms.DialogResult.OK Then Return
        getfileOpen.FileName = getfileSave.FileName


        On Error GoTo 0
        fname = getfileOpen.FileName
        If fname = "" Then Return

        ' Hands the job to Form1.Timer19 with WrIndex = 1000 as a busy flag, RevitString as the
        ' path, and RevIndex = 1. The wait loop runs until other code changes WrIndex; both values
        ' are then reset to 0.
        WrIndex = 1000
        RevitString = fname
        RevIndex = 1

        Form1.Timer19.Enabled = True
        Me.Enabled = False
        While WrIndex = 1000
            Application.DoEvents()
        End While
        Me.Enabled = True
        RevIndex = 0
        WrIndex = 0


        ' Copies two template files from sdir_ beside the output file under fixed names.
        FileCopy(sdir_ & "torevit2019_sv.rfa", Path.GetDirectoryName(fname) & "\torevit.rfa")
        FileCopy(sdir_ & "torevit2019_77.rfa", Path.GetDirectoryName(fname) & "\torevit_77.rfa")

        MsgBox("Генерация успешно завершена.", 64, "Импорт в Revit")

    End Sub


    Private Sub dg1_CellContentClick_1(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FiguresGrid.CellContentClick

    End Sub


End Class
