' Builds the 3D soil-mass model for the plan form, or switches back from the OpenGL view to the
' flat drawing panel. The toolbar handler checks the input and takes the vertical extent from the
' pile table sros. It then fixes the scan step and an optional start level. When either source
' checkbox is ticked, it also collects pit levels from the caps grid and the sh_kot grid. Next it
' opens temporary model files, disables the controls with tb_off while ris is called, re-enables
' them with EnableToolbar, and appends a trailer of view parameters to the model file.
Imports OpenTK
Imports OpenTK.Graphics
Imports OpenTK.Graphics.OpenGL4

Partial Friend Class PlanForm
    Inherits System.Windows.Forms.Form

    Public WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Public WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' ActiveX progress bar that EnableToolbar hides when a build ends.
    ''' </summary>
    Public WithEvents ProgressBar As AxComctlLib.AxProgressBar
    Public WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Public WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Public WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Public WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Public WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Public WithEvents CheckBox13 As System.Windows.Forms.CheckBox

    Private Sub ToolStripButton410_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton410.Click
        ' Row 0 is never read below, so a grid with one row or fewer has no piles to process.
        If Form1.PileGrid.Rows <= 1 Then Exit Sub
        Dim d As Short, dd As Short, iotvet As Short, i As Short, j As Short
        Dim f1 As Single
        Dim izm As Integer, izm1 As Integer
        Dim nomp As String
        Dim r As String
        Dim dss As String
        ' A press while the 3D view is showing returns to the 2D panel. If the settings box was
        ' visible, the panel also takes its width plus a 10-pixel gap: a 600-wide view with a
        ' 200-wide box gives an 810-wide panel.
        If GlControl1.Visible And SettingsGroupBox.Visible = True Then
            GlControl1.Visible = False
            DrawingPanel.Visible = True
            DrawingPanel.Width = GlControl1.Width + SettingsGroupBox.Width + 10
            b_grunt = False
            SettingsGroupBox.Visible = False
            Label4.Visible = False
            TrackBar11.Visible = False
            Exit Sub
        Else
            If GlControl1.Visible And SettingsGroupBox.Visible = False Then
                GlControl1.Visible = False
                DrawingPanel.Visible = True
                DrawingPanel.Width = GlControl1.Width

                b_grunt = False
                SettingsGroupBox.Visible = False
                Label4.Visible = False
                TrackBar11.Visible = False
                Exit Sub
            End If
        End If

        ' When the key menu item is available, the build is refused.
        If Form1.KeyMenuItem.Available = True Then
            MsgBox("В деморежиме отображение грунтового массива в трехмерной визуализации недоступно.", MsgBoxStyle.Exclamation, "3D Модель")
            Exit Sub
        End If

        ' Yes builds the whole mass from the current level, No asks for a start level further
        ' down, and Cancel aborts.
        iotvet = MsgBox("Выполнить построение всего грунтового массива ?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, "3D Модель")

        If iotvet = MsgBoxResult.Cancel Then Exit Sub
494:    ToolStripButton23.Checked = 0
        ToolStripButton24.Checked = 0
        ToolStripButton25.Checked = 0
        ToolStripButton26.Checked = 0
        ToolStripButton27.Checked = 0
        ToolStripButton28.Checked = 0
        ToolStripButton31.Checked = 0
        ToolStripButton36.Checked = 0
        iuvcheck = 0
        ' checking reports problems through i_err, so the flag is cleared first, and any nonzero
        ' value it leaves stops the build.
        i_err = 0
        Call checking()
        If i_err <> 0 Then Exit Sub
        ' A pit is built when its outline is taken from the caps (CheckBox5) or from the pits of
        ' sh_kot (CheckBox6).
        _isMarked = CheckBox5.Checked Or CheckBox6.Checked
        ' With no pit source, the handler for toolbar item 32 is run directly before the build.
        If _isMarked = False Then
            ToolStripButton32_Click(ToolBar.Items(32), New System.EventArgs)
        End If

        ' Row 1 seeds both limits, and the TextBox5 margin is taken off the minimum. Later rows
        ' widen the range: a top of 5 m with column 32 at 12 gives izm 5000 and izm1 -7000.
        For d = 1 To Form1.PileGrid.Rows - 1
            If d = 1 Then
                _limit3DZMax = Val(sros(d, 5)) * 1000
                _limit3DZMin = _limit3DZMax - Val(sros(d, 32)) * 1000 - Val(TextBox5.Text)
            Else
                izm = Val(sros(d, 5)) * 1000
                izm1 = izm - Val(sros(d, 32)) * 1000
                If izm > _limit3DZMax Then _limit3DZMax = izm
                If izm1 < _limit3DZMin Then _limit3DZMin = izm1
            End If
4:
        Next d

        ' A nonzero TextBox3 overrides the scan step. If the step is still zero, 5000 mm is used
        ' and written back to the box.
        If Val(TextBox3.Text) <> 0 Then
            liplans = Val(TextBox3.Text)
        End If

        If liplans = 0 Then
            liplans = 5000
            MsgBox("Шаг сканирования принят равным 5000мм.", MsgBoxStyle.Exclamation, "3D Модель")
            TextBox3.Text = "5000"
        End If

5:      Call make_plans()

        ZtmFlag = False
        If iotvet = MsgBoxResult.No Then
939:        If sfplans = "" Then
                ' The default answer is the current level made relative to the base level, with
                ' one to three decimals: fplans 147.5 and base 150 give "-2.5".
                sfplans = Format(fplans - Val(BoreholeForm.Text1.Text), "0.0##")
            End If
            nomp = InputBox("Задайте относительную отметку в метрах, с которой начать построение грунтового массива:", "Отметка", sfplans)
            ' An empty answer, which Cancel also returns, jumps back to label 939 and asks again,
            ' so the dialog only closes with a value.
            If nomp = "" Then GoTo 939

            dss = nomp
            _inputIndex = InStr(1, dss, ",", CompareMethod.Text)
            If _inputIndex > 0 Then
                ' Val reads only a dot as the decimal separator, so the first comma becomes a dot:
                ' "-2,5" turns into "-2.5". With a base level of 150 in BoreholeForm.Text1 the
                ' absolute fplans is then 147.5.
                dss = Microsoft.VisualBasic.Left(dss, _inputIndex - 1) + "." + Microsoft.VisualBasic.Right(dss, Len(dss) - _inputIndex)
                nomp = dss
            End If
            ' The typed text becomes the next default, and ZtmFlag records that a chosen start
            ' level is in use.
            sfplans = nomp
            fplans = Val(nomp) + Val(BoreholeForm.Text1.Text)

            ZtmFlag = True

        End If

        fpans_kot_chistka = fplans

        If _isMarked = True Then
            _markedCount = 0
            _markedXCount = 0
            _markedYCount = 0
            i = 0

            If CheckBox5.Checked = True Then
                i = sh_f.MS1.Rows - 1
            End If
            If CheckBox6.Checked = True Then
                i = i + sh_kot.dg1.RowCount - 1
            End If

            ' The array is sized to the row total of both sources. Slots fill from index 1 because
            ' the count is raised before each store, so slot 0 stays unused.
            ReDim _markedLevels(i)

            ' Reading MS1.Text needs Row to be moved, so the current row is saved in dd and
            ' restored after the scan.
            dd = sh_f.MS1.Row
            sh_f.MS1.Col = 1
            liplansh = liplans
            j = 0

            If CheckBox5.Checked = True Then
                For d = 1 To sh_f.MS1.Rows - 1
                    sh_f.MS1.Row = d
                    ' A row marked "*" in column 1 still takes a slot, which keeps slot numbers
                    ' equal to grid row numbers. Its level stays at the default zero and does not
                    ' touch f_otmk_min.
                    If sh_f.MS1.Text = "*" Then
                        _markedCount = _markedCount + 1
                    Else
                        ' Level in metres: column 5 plus the base level in BoreholeForm.Text1, minus
                        ' column 32 and the TextBox5 margin converted from millimetres.
                        f1 = Val(sros(IshFTable(d), 5)) + Val(BoreholeForm.Text1.Text) - Val(sros(IshFTable(d), 32))
                        f1 = f1 - Val(TextBox5.Text) / 1000
                        ' liplansh drops to the smallest cap size from columns 3 and 4, in
                        ' millimetres, plus twice TextBox2: a 1.2 m cap with 300 gives 1800
                        ' against a 5000 step.
                        If liplansh > Val(sros(IshFTable(d), 3)) * 1000 + Val(TextBox2.Text) * 2 Then
                            liplansh = Val(sros(IshFTable(d), 3)) * 1000 + Val(TextBox2.Text) * 2
                        End If
                        If liplansh > Val(sros(IshFTable(d), 4)) * 1000 + Val(TextBox2.Text) * 2 Then
                            liplansh = Val(sros(IshFTable(d), 4)) * 1000 + Val(TextBox2.Text) * 2
                        End If

                        _markedCount = _markedCount + 1
                        _markedLevels(_markedCount) = f1
                        ' j shows whether f_otmk_min has been seeded, so the first level is taken
                        ' whatever the variable held before. After that, it keeps the minimum
                        ' across both sources.
                        If f_otmk_min > f1 Or j = 0 Then
                            f_otmk_min = f1
                            j = 1
                        End If
                    End If
800:
                Next d
                If sh_f.MS1.Rows > 0 Then
                    sh_f.MS1.Row = dd
                End If
            End If

            If CheckBox6.Checked = True Then
                ' Rows 0 to RowCount-2 are read, which leaves out the grid's last row.
                For d = 0 To sh_kot.dg1.RowCount - 2
                    ' The radio buttons choose column 6 or column 7 as the relative level. With
                    ' neither checked, f1 keeps its previous value.
                    If sh_kot.RadioButton1.Checked = True Then f1 = Val(BoreholeForm.Text1.Text) + Val(sh_kot.dg1.Item(6, d).Value)
                    If sh_kot.RadioButton2.Checked = True Then f1 = Val(BoreholeForm.Text1.Text) + Val(sh_kot.dg1.Item(7, d).Value)
                    _markedCount = _markedCount + 1
                    _markedLevels(_markedCount) = f1

                    If f_otmk_min > f1 Or j = 0 Then
                        f_otmk_min = f1
                        j = 1
                    End If

                Next d
            End If

93:
        End If

        ' The GL view is laid over the drawing panel and copies its size when the panel is
        ' showing.
        GlControl1.Location = DrawingPanel.Location
        If DrawingPanel.Visible = True Then
            GlControl1.Size = DrawingPanel.Size
            ' A plan that took the settings box's place gives it back, as the second press widened it.
            If SettingsGroupBox.Visible = False Then GlControl1.Width = DrawingPanel.Width - SettingsGroupBox.Width - 10
        End If
        DrawingPanel.Visible = False
        GlControl1.Visible = True
        SettingsGroupBox.Visible = True

        GlControl1.Invalidate()
        Label4.Visible = True
        TrackBar11.Visible = True

        ' _plan3DActive is True only while the build runs and is cleared after EnableToolbar.
        _plan3DActive = True

        ' Label 10 resumes at the next statement, so errors from clearing figures or deleting
        ' absent temp files are skipped.
        On Error GoTo 10
        If figures IsNot Nothing Then
            figures.Clear()
        End If
        On Error GoTo 0
        figures = New List(Of ThreeDlib.Figures.Figure)

        On Error GoTo 10
        Kill(stempdir_ + "3dgm.3d$")
        If _isMarked = True Then
            Kill(stempdir_ + "3dgm.3k$")
        End If
        On Error GoTo 11
        ' The writer opens in append mode, but the Kill above removes any earlier file, so it
        ' normally starts empty. A failure goes to label 11, which reports the error and stops.
        file_z = My.Computer.FileSystem.OpenTextFileWriter(stempdir_ + "3dgm.3d$", True)
        On Error GoTo 12
        ' A failure opening the pit file goes to label 12, which also closes file_z because it is
        ' already open.
        If _isMarked = True Then
            file_k = My.Computer.FileSystem.OpenTextFileWriter(stempdir_ + "3dgm.3k$", True)
        End If
        On Error GoTo 0

        file_z.WriteLine("2 (ver.)")
        fplans_s = fplans
        iuvel = 1
        iplan = -1

        ' tb_off disables the toolbar and view controls while ris is called, and EnableToolbar
        ' reverses it.
        Call tb_off()

        Call ris()

        Button6.Visible = False

        Call EnableToolbar()

        _plan3DActive = False
        GlControl1.Refresh()
        GlControl1.Update()
        GlControl1.Invalidate()
        GlControl1.Focus()

        CheckBox1.Enabled = True
        CheckBox2.Enabled = True
        ' After the "end" marker, the trailer stores one value per line: view centre, depth range,
        ' depth steps, wheel, grid step, X/Y limits and rotation. The order of these lines is the
        ' trailer layout.
        file_z.WriteLine("end")
        file_z.WriteLine(_centerX)
        file_z.WriteLine(_centerY)
        file_z.WriteLine(_limit3DZMin)
        file_z.WriteLine(_centerZ)
        file_z.WriteLine(_centerXMeters)
        file_z.WriteLine(_centerYMeters)
        file_z.WriteLine(_depthStepMm)
        file_z.WriteLine(_depthStepM)
        file_z.WriteLine(wheel)
        file_z.WriteLine(_gridStep)
        file_z.WriteLine(l_3dxmax)
        file_z.WriteLine(l_3dxmin)
        file_z.WriteLine(l_3dymax)
        file_z.WriteLine(l_3dymin)
        file_z.WriteLine(_rotationY)
        ' A "+" flag is followed by the count and then label/value pairs of the extra entries. A
        ' "-" flag means no pit data, and the pit-only controls are disabled.
        If _isMarked = True Then
            file_z.WriteLine("+")
            r = ""
            file_z.WriteLine(_extraCount)
            For d = 0 To _extraCount - 1
                file_z.WriteLine(_extraLabels(d))
                file_z.WriteLine(_extraValues(d))
            Next d
            CheckBox13.Enabled = True
            TrackBar12.Enabled = True
            CheckBox9.Enabled = False
        Else
            file_z.WriteLine("-")
            CheckBox13.Enabled = False
            TrackBar12.Enabled = False
        End If

        If _isMarked = True Then
            ' The pit file ends with its own "end" marker followed by the X and Y deltas.
            file_k.WriteLine("end")
            file_k.WriteLine(_limit3DXDelta)
            file_k.WriteLine(_limit3DYDelta)
            file_k.Close()
        End If

        file_z.Close()
        b_pos = True

        On Error GoTo 10
        ' With a pit, a copy of the finished model is kept as 3dgm.d$$, and copy errors are
        ' ignored.
        If _isMarked = True Then FileCopy(stempdir_ + "3dgm.3d$", stempdir_ + "3dgm.d$$")
        On Error GoTo 0
        FiguresGrid.Enabled = True

        ' Pit clean-up runs only when b_kotch is False and a pit was built. Otherwise the pit file
        ' is deleted and errors are ignored.
        If b_kotch = False And _isMarked = True Then
            Call kot_chistka()
        Else
            On Error GoTo 10
            Kill(stempdir_ + "3dgm.3k$")
        End If
        Exit Sub
10:
1:      Resume Next
11:
55:     MsgBox(Err.Description + " Ошибка записи файла грунтового массива", MsgBoxStyle.Critical, "Ошибка")
        On Error GoTo 0
        Exit Sub
12:
56:     MsgBox(Err.Description + " Ошибка создания файла построения котлована.", MsgBoxStyle.Critical, "Ошибка")
        On Error GoTo 0
        ' file_z was opened before label 12 could be reached, so it is closed here.
        file_z.Close()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Reverses tb_off after a build: it re-enables the same controls, hides the stop button and
    ''' progress bar, and clears b_kot_stop.
    ''' </summary>
    Private Sub EnableToolbar()
        ToolBar.Enabled = True
        SettingsGroupBox.Enabled = True
        CapsOnSectionCheck.Enabled = True
        TwoWellSectionCheck.Enabled = True
        CheckBox1.Enabled = True
        CheckBox10.Enabled = True
        CheckBox11.Enabled = True
        CheckBox2.Enabled = True
        TrackBar9.Enabled = True
        TrackBar11.Enabled = True
        Button6.Visible = False
        b_kot_stop = False
        ProgressBar.Visible = False
    End Sub 'EnableToolbar

    ''' <summary>
    ''' Disables the toolbar, settings box, section checkboxes and view trackbars so nothing changes
    ''' mid-build. b_kot_stop is cleared here and in EnableToolbar.
    ''' </summary>
    Private Sub tb_off()
        ToolBar.Enabled = False
        SettingsGroupBox.Enabled = False
        CapsOnSectionCheck.Enabled = False
        TwoWellSectionCheck.Enabled = False
        CheckBox1.Enabled = False
        CheckBox10.Enabled = False
        CheckBox11.Enabled = False
        CheckBox2.Enabled = False
        TrackBar9.Enabled = False
        TrackBar11.Enabled = False
        b_kot_stop = False
    End Sub 'tb_off

End Class
