' Full-screen plan viewer whose mouse-down handler turns clicks on the drawing into actions,
' depending on shared module state. At normal scale with the default cursor, clicking a picked
' mark (ilbbr) offers a Revit export or a jump to one of two tables. When zoomed, clicking starts
' a pan. With the cross cursor, two clicks set the corners of the working zone. When iive is 1,
' left and right clicks zoom in and out and redraw through ris().
Partial Friend Class PlanForm
    Inherits System.Windows.Forms.Form

    '' Форма просмотра плана
    '' Форма на весь экран

    Public WithEvents ToolBar As System.Windows.Forms.ToolStrip
    Public WithEvents DrawingPanel As System.Windows.Forms.PictureBox

    Private mPanCursor As System.Windows.Forms.Cursor

    Private Function GetPanCursor() As System.Windows.Forms.Cursor
        ' The icon is loaded from the sdir_ folder on first use, then the cached cursor is reused.
        If mPanCursor Is Nothing Then mPanCursor = New System.Windows.Forms.Cursor(sdir_ & "018.ico")
        Return mPanCursor
    End Function

    Private Sub P1_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DrawingPanel.MouseDown
        ' MouseButtons values divided by &H100000 give Left = 1, Right = 2, Middle = 4.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X
        Dim Y As Single = eventArgs.Y
        Dim direct As Short

        ' Marks can be picked only at scale 1, with the default cursor and both toolbar buttons
        ' unchecked.
        If irisvhod1 = 0 And DrawingPanel.Cursor Is Cursors.Default And iuvel = 1 And ToolStripButton28.Checked = False And ToolStripButton27.Checked = False Then
            ' Выбор марки
            If ilbbr <> 0 And Button = 1 And b_revitplan Then ' Есть в Revit марка - экспорт
                direct = MsgBox("Выполнить экспорт марки " + sros(ilbbr, 1) + " в Revit ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Выбор марки")
                If direct = vbYes Then
                    s_torevit_name = sros(ilbbr, 1)
                    i_torevitstr_sh = ilbbr1
                    i_torevitstr_ms1 = ilbbr
                    ToolStripButton48_Click(ToolBar.Items(48), New System.EventArgs()) ' В ревит
                End If
                b_revitplan = False
                Exit Sub
            End If
            If ilbbr <> 0 And Button = 1 Then
                direct = MsgBox("Перейти в таблицу к марке " + sros(ilbbr, 1) + " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Выбор марки")
                If direct = vbYes Then
                    KrComIndex = ilbbr
                    Form1.Timer17.Item(0).Enabled = True
                    Me.Visible = False
                    Form1.Activate()
                    Form1.Enabled = True
                End If
            End If
            ' A right click positions the coordinate table on row ilbbr1, not on ilbbr.
            If ilbbr <> 0 And Button = 2 Then ' В таблицу с координатами
                direct = MsgBox("Перейти в таблицу с координатами к марке " + sros(ilbbr, 1) + " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Выбор марки")
                If direct = vbYes Then
                    sh_f.MS1.Row = ilbbr1
                    sh_f.MS1.TopRow = ilbbr1
                    ims11row = ilbbr1
                    ToolStripButton4_Click(ToolBar.Items(4), New System.EventArgs()) ' В таблицу просмотра коо
                End If
            End If
        End If

        ' The press point is stored as the pan anchor.
        If iuvel > 1 And iive = 0 Then ' Режим увеличение
            lcormausx = X
            lcormausy = Y
            DrawingPanel.Cursor = GetPanCursor()
        End If
        If iuvel > 1 And iive <> 0 And eventArgs.Button = MouseButtons.Middle Then ' Режим увеличение в режим работы с планом
            lcormausx = X
            lcormausy = Y
            DrawingPanel.Cursor = GetPanCursor()
        End If
        ' The second corner is checked before the first, so the click that sets irabzone to 2 is
        ' not also taken as the second corner.
        If DrawingPanel.Cursor Is Cursors.Cross And irabzone = 2 Then
            lrabzonex2 = X
            lrabzoney2 = Y
            irabzone = 0
            irabzone = 3
            ris()
            ToolStripButton32_Click(ToolBar.Items(32), New System.EventArgs())
        End If
        If DrawingPanel.Cursor Is Cursors.Cross And irabzone = 1 Then
            lrabzonex1 = X
            lrabzoney1 = Y
            irabzone = 2
        End If
        luvelx = X
        luvely = Y

        On Error GoTo 4
        If iive = 1 And Button = 1 Then
            ' Each left click doubles the scale, for example 1, 2, 4. Halving stops once iuvel is
            ' not above 0.5.
            iuvel = iuvel * 2
            iuvcheck = 1
            ris()
        End If
        If iive = 1 And Button = 2 And iuvel > 0.5 Then
            iuvel = iuvel / 2
            iuvcheck = 1
            ris()
        End If
5:
        Exit Sub
4:
        ' Any error in zooming or redrawing ends the handler quietly through label 5.
        Resume 5
    End Sub

End Class
