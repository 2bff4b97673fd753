' Toolbar click handlers for the plan form: each one first clears iuvcheck and i_err and calls
' checking(), and stops if i_err comes back nonzero. Most handlers then set drawing-mode flags
' (iplan, iuvel, iive, irabzone, irabzone1) and the Checked state of related buttons before
' calling ris() to redraw. Two handlers build a horizontal section after asking for a scan step
' and an elevation. Another copies the current picture to the clipboard and saves a scaled BMP in
' stempdir_, and another fills the acad form's combo boxes. The last two helpers write a matched
' push and pop of a UCS shift to open file number 1.
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class PlanForm
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripButton25_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton25.Click


        Dim sotv2, El As String

        Dim s As Short
        ' Every handler starts with this guard, so the flags must be reset before checking() runs.
        iuvcheck = 0
        i_err = 0
        Call checking()
        If i_err <> 0 Then Exit Sub

        ToolStripButton27.Checked = False
        ToolStripButton28.Checked = False

        ' A step of 0 is replaced by 1000 mm, and the prompt then offers that as its default.
        If liplans = 0 Then liplans = 1000

        sotv2 = InputBox("Задайте шаг(мм) сканирования (сетку) - рекомендуемое значение не менее 1000мм :", "Шаг сканирования", Format(liplans, "0"))

        If sotv2 = "" Then Exit Sub

        ' Val returns 0 for non-numeric input, so that input cancels just like an empty answer,
        ' and liplans never becomes 0.
        If Val(sotv2) = 0 Then Exit Sub
        liplans = Val(sotv2)


        ' While fplans still holds 333.333 it is set to the base in BoreholeForm.Text1, so the
        ' elevation offered below is 0.0.
        If fplans = 333.333 Then fplans = Val(BoreholeForm.Text1.Text)

        Dim iz As Short = 0
        If So1bFlag = False Then
            ' The button styles add up to 1 + 2 = 3, which is the Yes/No/Cancel set. Cancel
            ' returns 2 and ends the handler. No returns 7, which selects the pile-bottom mode and
            ' skips the elevation prompt.
            s = MsgBox("Построить разрез на заданной отметке (Да) или на отметках низа свай (Нет) ?", vbOKCancel + vbQuestion + vbAbortRetryIgnore, "Горизонтальный разрез")
            If s = 2 Then Exit Sub
            If s = 7 Then
                iz = 1
                GoTo lv
            End If
        End If
        ' The elevation is entered relative to BoreholeForm.Text1, and fplans keeps the absolute
        ' value. With a base of 120.5 and an input of -3.2, fplans becomes 117.3.
        El = InputBox("Задайте относительную отметку в метрах, на уровне которой показать грунтовые слои :", "Отметка", Format(fplans - Val(BoreholeForm.Text1.Text), "0.0##"))
        If El = "" Then Exit Sub
        sotv2 = El

        ' Val reads only a dot as the decimal separator, so the first comma is turned into a dot:
        ' "-3,2" becomes "-3.2".
        s = InStr(1, sotv2, ",", vbTextCompare)
        If s > 0 Then
            sotv2 = Strings.Left(sotv2, s - 1) & "." & Strings.Right(sotv2, Len(sotv2) - s)
            El = sotv2
        End If
lv:
        fplans = Val(El) + Val(BoreholeForm.Text1.Text)

        ' ris() is called once with iplan = -1 and then again with the section mode: 2 for a set
        ' elevation or 20 for pile bottoms.
        iuvel = 1
        iplan = -1
        Call ris()
        If iz = 0 Then
            iplan = 2
            Call ris()
        End If
        If iz = 1 Then
            iplan = 20
            Call ris()

        End If

        ' iplan is reset to 0 so that later redraws do not draw the section again.
        iplan = 0

    End Sub

    ''' <summary>
    ''' Same steps as ToolStripButton25, but the section modes are 3 and 30.
    ''' </summary>
    Private Sub ToolStripButton26_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton26.Click
        Dim sotv2, El As String

        Dim s As Short
        iuvcheck = 0
        i_err = 0
        Call checking()
        If i_err <> 0 Then Exit Sub

        ToolStripButton27.Checked = False
        ToolStripButton28.Checked = False

        If liplans = 0 Then liplans = 1000

        sotv2 = InputBox("Задайте шаг(мм) сканирования (сетку) - рекомендуемое значение не менее 1000мм :", "Шаг сканирования", Format(liplans, "0"))

        If sotv2 = "" Then Exit Sub

        If Val(sotv2) = 0 Then Exit Sub
        liplans = Val(sotv2)


        If fplans = 333.333 Then fplans = Val(BoreholeForm.Text1.Text)

        Dim iz As Short = 0
        If So1bFlag = False Then
            s = MsgBox("Построить разрез на заданной отметке (Да) или на отметках низа свай (Нет) ?", vbOKCancel + vbQuestion + vbAbortRetryIgnore, "Горизонтальный разрез")
            If s = 2 Then Exit Sub
            If s = 7 Then
                iz = 1
                GoTo lv
            End If
        End If
        El = InputBox("Задайте относительную отметку в метрах, на уровне которой показать грунтовые слои :", "Отметка", Format(fplans - Val(BoreholeForm.Text1.Text), "0.0##"))
        If El = "" Then Exit Sub
        sotv2 = El

        s = InStr(1, sotv2, ",", vbTextCompare)
        If s > 0 Then
            sotv2 = Strings.Left(sotv2, s - 1) & "." & Strings.Right(sotv2, Len(sotv2) - s)
            El = sotv2
        End If
lv:
        fplans = Val(El) + Val(BoreholeForm.Text1.Text)
        iuvel = 1
        iplan = -1
        Call ris()
        If iz = 0 Then
            iplan = 3
            Call ris()
        End If
        If iz = 1 Then
            iplan = 30
            Call ris()

        End If

        iplan = 0

    End Sub

    Private Sub ToolStripButton27_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton27.Click

        iuvcheck = 0
        i_err = 0
        Call checking()
        If i_err <> 0 Then Exit Sub

        ' A checked button is only switched off. Otherwise the form is disabled, and work
        ' continues either through Timer3 (when So1bFlag is set, with i_trans_plan = 1) or through
        ' the plan_skv form.
        If ToolStripButton27.Checked = True Then
            ToolStripButton27.Checked = False
            DrawingPanel.Cursor = Cursors.Default
        Else
            Me.Enabled = False
            If So1bFlag Then
                i_trans_plan = 1
                Timer3.Enabled = True
            Else
                plan_skv.Show()
            End If
        End If

    End Sub

    Private Sub ToolStripButton28_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton28.Click
        iuvcheck = 0
        i_err = 0
        Call checking()
        If i_err <> 0 Then Exit Sub

        ' A second click on a checked button only unchecks it. A first click checks it, cancels
        ' the point, borehole and button 21 modes, and redraws.
        If ToolStripButton28.Checked Then
            ToolStripButton28.Checked = False
            Exit Sub
        End If

        If ToolStripButton28.Checked = False Then
            ToolStripButton28.Checked = True
        End If

        If ToolStripButton28.Checked = True Then

            DrawingPanel.Cursor = Cursors.Default
            ToolStripButton31.Checked = False
            iive = 0
            ToolStripButton27.Checked = False
            ToolStripButton21.Checked = False
            iuvel = 1
            ris()
        End If


    End Sub

    Private Sub ToolStripButton30_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton30.Click
        iuvcheck = 0
        i_err = 0
        Call checking()
        If i_err <> 0 Then Exit Sub

        ' Handler 134 reports a clipboard failure. Around the file deletion it is swapped for
        ' handlers 6 and 5.
        On Error GoTo 134
        Dim iwidth, iheight As Short
        Dim i0 As Single
        Dim sf1 As String
        Dim i3 As Integer, i4 As Short
        Dim old As Bitmap
        Dim g3, g4 As Graphics

        ' A visible DrawingPanel supplies the picture. Otherwise control jumps to 40 and the GL
        ' control is captured.
        If DrawingPanel.Visible Then
            old = New Bitmap(DrawingPanel.ClientRectangle.Width, DrawingPanel.ClientRectangle.Height)
            g3 = Graphics.FromImage(old)
            g3.DrawImage(DrawingPanel.Image, New Rectangle(0, 0, DrawingPanel.ClientRectangle.Width, DrawingPanel.ClientRectangle.Height), New Rectangle(0, 0, DrawingPanel.ClientRectangle.Width, DrawingPanel.ClientRectangle.Height), GraphicsUnit.Pixel)

            My.Computer.Clipboard.Clear()

            My.Computer.Clipboard.SetImage(old)
            k_bufer = 0
            ' The image is set again up to three more times while the clipboard still reports no
            ' image, and bufer() is called on the third try.
            Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                My.Computer.Clipboard.SetImage(old)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then Call bufer()
            Loop
            g3.Dispose()


            iwidth = DrawingPanel.ClientRectangle.Width
            iheight = DrawingPanel.ClientRectangle.Height
            i0 = 1
            ' Wide pictures are shrunk to 650 px wide with the same ratio. A width of 1300 gives
            ' i0 = 2, so a 1300×800 panel is saved as 650×400.
            If iwidth > 650 Then i0 = iwidth / 650
            iwidth = iwidth / i0
            iheight = iheight / i0

            old = New Bitmap(iwidth, iheight)
            g4 = Graphics.FromImage(old)


            g4.DrawImage(DrawingPanel.Image, New Rectangle(0, 0, iwidth, iheight), New Rectangle(0, 0, DrawingPanel.ClientRectangle.Width, DrawingPanel.ClientRectangle.Height), GraphicsUnit.Pixel)
            g4.Dispose()


            sf1 = "$$$pic1.bmp"


            ' i3 stays -10 when FileLen fails (handler 6 resumes at the next line). That is how
            ' handler 5 tells a missing file from one that exists but cannot be deleted.
            i3 = -10
            On Error GoTo 6
            i3 = FileLen(stempdir_ & sf1)
            On Error GoTo 5
            Kill(stempdir_ & sf1)
        Else
            GoTo 40
        End If
61:
        ' Resume 61 from handler 5 also arrives here, after the elevated delete.
        On Error GoTo 134
        old.Save(stempdir_ & "$$$pic1.bmp")
        old.Dispose()
        On Error GoTo 0
        GoTo 50
40:
        ' GL path: GrabScreenShotToClipboard puts the capture on the clipboard, and the same
        ' capture is then scaled to at most 650 px wide and saved as $$$pic2.bmp.
        Call GlControl1.Refresh()
        Call GrabScreenShotToClipboard(GlControl1)
        iwidth = GlControl1.ClientRectangle.Width
        iheight = GlControl1.ClientRectangle.Height
        i0 = 1
        If iwidth > 650 Then i0 = iwidth / 650
        iwidth = iwidth / i0
        iheight = iheight / i0

        Dim bmp As New Bitmap(iwidth, iheight)
        ' The GL capture is the picture that GrabScreenShotToClipboard took.
        Dim img As Image = _glShot

        Dim g2 As Graphics = Graphics.FromImage(bmp)
        g2.DrawImage(img, New Rectangle(0, 0, iwidth, iheight), New Rectangle(0, 0, GlControl1.ClientRectangle.Width, GlControl1.ClientRectangle.Height), GraphicsUnit.Pixel)
        g2.Dispose()


        sf1 = "$$$pic2.bmp"


        ' Same delete-before-save steps as for $$$pic1.bmp. Resume 62 re-enters at the save below.
        i3 = -10
        On Error GoTo 6
        i3 = FileLen(stempdir_ & sf1)
        On Error GoTo 5
        Kill(stempdir_ & sf1)
62:
        On Error GoTo 134
        bmp.Save(stempdir_ & "$$$pic2.bmp")
        bmp.Dispose()

50:     On Error GoTo 0

        Exit Sub

134:    MsgBox("Ошибка копирования в буфер обмена", vbExclamation, "Сообщение")
        On Error GoTo 0
        Exit Sub
6:
        Resume Next
5:
        ' A file that exists but cannot be deleted is handled by role. A non-admin user is offered
        ' Kill_file.exe run elevated with the file name as its argument. An admin user only gets a
        ' message. Either way the handler ends unless the elevated delete was run.
        If i3 <> -10 Then
            If b_admin = False Then
                i4 = MsgBox(Err.Description & " Ошибка удаления файла " & stempdir_ & sf1 & ". Запустить удаление файла с правами администратора ?", vbQuestion + vbYesNo, "Ошибка удаления файла")
                If i4 = vbYes Then
                    Dim info As ProcessStartInfo = New ProcessStartInfo
                    info.FileName = stempdir_ & "Kill_file.exe"
                    info.Arguments = sf1
                    info.Verb = "runas" 'will run as admin

                    Dim killProc As Diagnostics.Process = Diagnostics.Process.Start(info)
                    If killProc IsNot Nothing Then
                        killProc.WaitForExit()
                        killProc.Dispose()
                    End If

                    ' sf1 tells which of the two save points to resume at once the elevated
                    ' process has exited.
                    If sf1 = "$$$pic1.bmp" Then Resume 61
                    If sf1 = "$$$pic2.bmp" Then Resume 62

                End If
            Else
                i4 = MsgBox(Err.Description & " Ошибка удаления файла " & stempdir_ & sf1, vbExclamation + vbOKOnly, "Сообщение")
            End If
        Else
            ' Kill on a missing file raises an error, which is ignored here.
            Resume Next
        End If
    End Sub

    Private Sub ToolStripButton31_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton31.Click
        'определение отметки в точке
        iuvcheck = 0
        i_err = 0
        Call checking()
        If i_err <> 0 Then Exit Sub

        If ToolStripButton31.Checked = True Then

            ' The cursor icon is loaded from sdir_ only the first time and is cached in
            ' _viewCursor.
            If _viewCursor Is Nothing Then _viewCursor = New System.Windows.Forms.Cursor(sdir_ & "view3.ico")
            DrawingPanel.Cursor = _viewCursor
            iive = 1
            ToolStripButton27.Checked = False
            ToolStripButton28.Checked = False

            ' -1 marks that no point has been picked yet in this mode.
            lcormausx = -1
            lcormausy = -1


        End If

        If ToolStripButton31.Checked = False Then
            DrawingPanel.Cursor = Cursors.Default
            iive = 0
        End If
    End Sub
    Private Sub ToolStripButton32_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton32.Click
        iuvcheck = 0
        i_err = 0
        Call checking()
        If i_err <> 0 Then Exit Sub

        If ToolStripButton32.Checked = False Then
            DrawingPanel.Cursor = Cursors.Default
            iuvel = 1
            ToolStripButton31.Checked = False
            iive = 0
            ' lrabzonex1 = -1 means there is no working area. When there is one, irabzone1 = 1
            ' asks the redraw to show it.
            If lrabzonex1 <> -1 Then irabzone1 = 1 Else irabzone1 = 0

            ris()
        End If
    End Sub
    Private Sub ToolStripButton33_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton33.Click
        iuvcheck = 0
        i_err = 0
        Call checking()
        If i_err <> 0 Then Exit Sub

        If ToolStripButton33.Checked = False Then
            DrawingPanel.Cursor = Cursors.Default
            iuvel = 1
            ToolStripButton31.Checked = False
            iive = 0
            ' Unlike ToolStripButton32, this always clears irabzone1, so the working area is
            ' hidden even if it exists.
            irabzone1 = 0
            ris()
        End If

    End Sub
    Private Sub ToolStripButton34_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton34.Click
        Dim iz As Short
        iuvcheck = 0
        i_err = 0
        Call checking()
        If i_err <> 0 Then Exit Sub
10:
        ' With a working area present, control jumps to 20 to offer deleting it. Otherwise the
        ' user is asked whether to mark a new one with the cross cursor.
        If lrabzonex1 <> -1 And IsNothing(lrabzonex1) = False Then GoTo 20
        iz = MsgBox("Задать новую рабочую область ?", vbYesNo + vbQuestion, "Рабочая область")
        If iz = 6 Then
            ToolStripButton21.Checked = False
            ToolStripButton28.Checked = False
            DrawingPanel.Cursor = Cursors.Cross
            irabzone = 1
            iuvel = 1
            iive = 0
            ris()
        End If
        Exit Sub
20:
        If lrabzonex1 <> -1 Then
            iz = MsgBox("Удалить текущую рабочую область ?", vbYesNo + vbQuestion, "Рабочая область")
            If iz = 6 Then
                lrabzonex1 = -1
                ' After deleting, control goes back to 10, which then offers to mark a new area.
                GoTo 10
            End If
        End If
    End Sub


    Private Sub ToolStripButton36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton36.Click
        iuvcheck = 0
        i_err = 0
        Call checking()
        If i_err <> 0 Then Exit Sub

        ' Buttons 36 and 37 act as a pair: a click flips both of them and redraws, so exactly one
        ' stays checked.
        If ToolStripButton36.Checked = False Then
            ToolStripButton36.Checked = True
            ToolStripButton37.Checked = False
            ris()
        ElseIf ToolStripButton36.Checked = True Then
            ToolStripButton36.Checked = False
            ToolStripButton37.Checked = True
            ris()
        Else
            ris()
        End If
    End Sub

    Private Sub ToolStripButton37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton37.Click
        iuvcheck = 0
        i_err = 0
        Call checking()
        If i_err <> 0 Then Exit Sub

        If ToolStripButton37.Checked = False Then
            ToolStripButton37.Checked = True
            ToolStripButton36.Checked = False
            ris()
        ElseIf ToolStripButton37.Checked = True Then
            ToolStripButton37.Checked = False
            ToolStripButton36.Checked = True
            ris()
        Else
            ris()
        End If
    End Sub
    Private Sub ToolStripButton47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton47.Click
        iuvcheck = 0
        i_err = 0
        Call checking()
        If i_err <> 0 Then Exit Sub

        DrawingPanel.Cursor = Cursors.Default
        iuvel = 1
        ToolStripButton31.Checked = False
        iive = 0
        irabzone1 = 0
        ris()

        ' The plan is redrawn with point, working-area and button 31 modes cleared before the acad
        ' form is shown and filled.
        acad.Show()

        On Error GoTo 434
        Dim j, row_col As Short
        Dim sf2 As String
        Dim ich1, ich0, ich2, ich3, ich4 As Short
        ich0 = acad.Combo1(0).SelectedIndex
        acad.Combo1(0).Items.Clear()
        ' Lines are read until Input fails at end of file. That error jumps to 434, which is the
        ' normal way out of the loop.
        FileOpen(1, stempdir_common & "linetype.txt", OpenMode.Input)
        Do
4534:
            Input(1, sf2)
            acad.Combo1(0).Items.Add(sf2)
        Loop
434:
        ' FreeFile returning 2 means file number 1 is still open, so it is closed.
        If FreeFile() = 2 Then FileClose(1)
        On Error GoTo 0

        Me.Enabled = False

        ' A saved selection is restored only while it still fits the refilled list. An index of -1
        ' (no selection) passes this test and stays -1.
        If ich0 <= acad.Combo1(0).Items.Count - 1 Then acad.Combo1(0).SelectedIndex = ich0
        ' Reading cells through Row and Col moves the grid's current cell, so its row is saved
        ' here and restored after the loop.
        row_col = sh_os.MS1.Row

        ich4 = acad.Combo1(4).SelectedIndex
        acad.Combo1(4).Items.Clear()


        ' Each grid row from 1 to Rows - 2 adds one item: column 0 and column 3 joined by three
        ' spaces.
        For j = 1 To sh_os.MS1.Rows - 2

            sh_os.MS1.Row = j
            sh_os.MS1.Col = 0
            sf2 = sh_os.MS1.Text
            sh_os.MS1.Col = 3

            sf2 = sf2 & "   " & sh_os.MS1.Text

            acad.Combo1(4).Items.Add(sf2)

        Next j
        If row_col > 0 Then sh_os.MS1.Row = row_col

        If ich4 <= acad.Combo1(4).Items.Count - 1 Then acad.Combo1(4).SelectedIndex = ich4

        ich3 = acad.Combo1(1).SelectedIndex
        acad.Combo1(1).Items.Clear()
        ' Combo boxes 1 to 3 get copies of the line-type list just loaded into Combo1(0).
        For j = 1 To acad.Combo1(0).Items.Count
            acad.Combo1(1).Items.Add(VB6.GetItemString(acad.Combo1(0), j - 1))
        Next j

        If ich3 <= acad.Combo1(1).Items.Count - 1 Then acad.Combo1(1).SelectedIndex = ich3


        ich2 = acad.Combo1(2).SelectedIndex
        acad.Combo1(2).Items.Clear()
        For j = 1 To acad.Combo1(0).Items.Count
            acad.Combo1(2).Items.Add(VB6.GetItemString(acad.Combo1(0), j - 1))
        Next j

        If ich2 <= acad.Combo1(2).Items.Count - 1 Then acad.Combo1(2).SelectedIndex = ich2

        ich1 = acad.Combo1(3).SelectedIndex
        acad.Combo1(3).Items.Clear()
        For j = 1 To acad.Combo1(0).Items.Count
            acad.Combo1(3).Items.Add(VB6.GetItemString(acad.Combo1(0), j - 1))
        Next j

        If ich1 <= acad.Combo1(3).Items.Count - 1 Then acad.Combo1(3).SelectedIndex = ich1


    End Sub
    ''' <summary>
    ''' Writes the Lisp lines that move the UCS origin by the rounded offset difference and rotate
    ''' it about Z by -UcsZSuffix. The moved origin is kept in x3/y3, x1/y1 are reset to 0, and the
    ''' four offsets are saved and zeroed. WriteUcsPopScript must follow before another push,
    ''' because only one level is saved.
    ''' </summary>
    Private Sub WriteUcsPushScript()

        ' Format "0" writes whole numbers: OffsetX 500 and AnchorOffsetX 200 give "(+ x1 300)".
        PrintLine(1, "(command ""_ucs"" ""_m"" (list (+ x1 " & Format(OffsetX - AnchorOffsetX, "0") & ") (+ y1 " & Format(OffsetY - AnchorOffsetY, "0") & ")))")
        PrintLine(1, "(command ""_ucs"" ""_z"" ""-" & UcsZSuffix & """)")
        PrintLine(1, "( setq x3 (+ x1 " & Format(OffsetX - AnchorOffsetX, "0") & "))")
        PrintLine(1, "( setq y3 (+ y1 " & Format(OffsetY - AnchorOffsetY, "0") & "))")
        PrintLine(1, "( setq x1 0)")
        PrintLine(1, "( setq y1 0)")
        SavedOffsetX = OffsetX
        SavedAnchorOffsetX = AnchorOffsetX
        SavedAnchorOffsetY = AnchorOffsetY
        SavedOffsetY = OffsetY
        ' Zeroing the offsets makes all output written until the pop relative to the new origin.
        OffsetX = 0
        AnchorOffsetX = 0
        AnchorOffsetY = 0
        OffsetY = 0
    End Sub
    ''' <summary>
    ''' Undoes WriteUcsPushScript in reverse order: the rotation first, then x1/y1 are set from
    ''' x2/y2, then the origin is moved back by x3/y3, and finally the saved offsets are restored.
    ''' </summary>
    Private Sub WriteUcsPopScript()

        PrintLine(1, "(command ""_ucs"" ""_z"" ""+" & UcsZSuffix & """)")

        PrintLine(1, "( setq x1 x2)")
        PrintLine(1, "( setq y1 y2)")

        ' The origin moves back by the same x3/y3 that the push stored, so the script's coordinate
        ' system returns to where it was before the push.
        PrintLine(1, "(command ""_ucs"" ""_m"" (list (- 0 x3) (- 0 y3)))")
        OffsetX = SavedOffsetX
        AnchorOffsetX = SavedAnchorOffsetX
        AnchorOffsetY = SavedAnchorOffsetY
        OffsetY = SavedOffsetY

    End Sub

End Class
