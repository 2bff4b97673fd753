' Handles several option boxes and a one-shot timer on the plan form. CheckBox9 renames the
' figures' direction markers when CheckBox2 is checked, and CheckBox10 and CheckBox11 only trigger
' a redraw through ris(). Timer3 runs a deferred action picked by i_trans_plan. Modes 1 to 3
' switch on the ToolStripButton27 placing mode, mode 3 first runs checking(), and mode 2 goes on
' to create a borehole for every row ticked in plan_skv.dgv1. It does this by feeding that point
' to P1_MouseMove and then P1_Click, and finally reports the counts and offers a rebinding through
' ToolStripButton17_Click.
Imports ThreeDlib.Figures
Friend Partial Class PlanForm
    Inherits System.Windows.Forms.Form

    Public WithEvents CheckBox4 As System.Windows.Forms.CheckBox

    Private Sub CheckBox9_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox9.CheckedChanged

        ' Runs only once IsLoaded is set, and returns at once while _isChannel49 is raised,
        ' which blocks re-entry during the CheckBox4 change below.
        If Not Me.IsLoaded Or _isChannel49 Then Exit Sub

        ' Names change only while CheckBox2 is checked; otherwise the handler just repaints.
        If CheckBox2.Checked Then
            If figures Is Nothing Then Exit Sub
            _isChannel49 = True
            ' Checking CheckBox9 clears CheckBox4, while unchecking CheckBox9 leaves CheckBox4 as
            ' it is.
            If CheckBox9.Checked Then CheckBox4.Checked = 0
            _isChannel49 = False

            For Each fig As Figure In figures
                If fig IsNot Nothing Then

                    ' Each test sees the name left by the line before, so the order matters: with
                    ' CheckBox9 checked "v+" becomes "v-" and "z-" becomes "z+", and unchecked it
                    ' maps "v-" to "v+" and "z+" to "z-".
                    If fig.Name = "v+" And CheckBox9.Checked Then fig.Name = "v-"
                    If fig.Name = "v-" And Not CheckBox9.Checked Then fig.Name = "v+"
                    If fig.Name = "z-" And CheckBox9.Checked Then fig.Name = "z+"
                    If fig.Name = "z+" And Not CheckBox9.Checked Then fig.Name = "z-"
                    If fig.Name = "p-" Then fig.Name = "p-"
                    ' "p+" becomes "p-" whatever the state of CheckBox9.
                    If fig.Name = "p+" Then fig.Name = "p-"

                End If
            Next
        End If

        GlControl1.Invalidate()

    End Sub

    Private Sub CheckBox10_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox10.CheckedChanged

        If Not IsLoaded Then Exit Sub

        ' When ToolStripButton31 is checked, its click handler runs first, with the button as
        ' sender.
        If ToolStripButton31.Checked Then ToolStripButton31_Click(ToolStripButton31, New EventArgs)

        ris()

    End Sub

    Private Sub Timer3_Tick(sender As Object, e As EventArgs) Handles Timer3.Tick

        ' Disabling the timer here makes each enable produce a single tick.
        Timer3.Enabled = 0


        If i_trans_plan = 1 Or i_trans_plan = 2 Or i_trans_plan = 3 Then

            ' The button is forced on, so the block below is always entered at this point.
            If Not ToolStripButton27.Checked Then ToolStripButton27.Checked = 1
            If ToolStripButton27.Checked Then

                ' A grid with more than 1001 rows ends the mode with an error box and unchecks
                ' ToolStripButton27.
                If BoreholeForm.BoreholeGrid.Rows > 1001 Then
                    MsgBox("Количесиво скважин не более 1000", MsgBoxStyle.Critical, "Скважины")
                    ToolStripButton27.Checked = 0
                    Exit Sub
                End If

                ' Leaves only ToolStripButton27 checked among 27, 28 and 31, then sets iive, the
                ' cross cursor and iuvel before redrawing.
                ToolStripButton28.Checked = 0
                ToolStripButton31.Checked = 0
                iive = 0

                DrawingPanel.Cursor = Cursors.Cross
                Module1.iuvel = 1
                ris()

            End If

            If i_trans_plan = 3 Then


                ' iuvcheck and i_err are cleared before checking(); a nonzero i_err afterwards
                ' ends the tick with the mode set above still in place.
                iuvcheck = 0 : i_err = 0
                checking()
                If i_err <> 0 Then Exit Sub

                ToolStripButton27.Checked = 0
                ToolStripButton28.Checked = 0
                ToolStripButton31.Checked = 0
                iive = 0

                DrawingPanel.Cursor = Cursors.Cross
                Module1.iuvel = 1
                ris()

            End If

            ' Only mode 2 continues to the batch creation.
            If i_trans_plan = 1 Or i_trans_plan = 3 Then Exit Sub

            Dim shir As Short
            Dim vis As Short
            Dim i, ir, ir1 As Short
            Dim ns, ns3 As Short
            Dim ix As Short
            Dim iss As Short

            ir1 = 0
            ns3 = 0
            ' Saves the size of sh_skv and shrinks and hides it for the batch; label 11 puts it
            ' back.
            shir = sh_skv.Width
            vis = sh_skv.Height
            sh_skv.Width = 10
            sh_skv.Height = 10
            sh_skv.Opacity = 0
            sh_skv.ShowInTaskbar = 0
            sh_skv.Refresh()

            ix = 0

            ' First pass counts the ticked rows in column 2 to size the progress bar; 5 ticked
            ' rows out of 8 give Max = 5.
            For i = 1 To plan_skv.dgv1.RowCount
                If plan_skv.dgv1.Item(2, i - 1).Value = True Then ix = ix + 1
            Next i

            ProgressBar.Min = 0
            ProgressBar.Value = 0
            ProgressBar.Max = ix
            ProgressBar.Visible = True
            TwoWellSectionCheck.Checked = True

            ' ir is 1-based: grid cells use ir - 1, while _pileXs and lprfy are indexed by ir
            ' itself.
            For ir = 1 To plan_skv.dgv1.RowCount

                ' The limit is checked again on every row, and the jump to label 10 skips the
                ' summary boxes.
                If BoreholeForm.BoreholeGrid.Rows > 1001 Then
                    MsgBox("Количество скважин не более 1000", MsgBoxStyle.Critical, "Скважины")
                    ToolStripButton27.Checked = 0
                    DrawingPanel.Cursor = Cursors.Default
                    GoTo 10
                End If

                If plan_skv.dgv1.Item(2, ir - 1).Value = True Then

                    ProgressBar.Value = ProgressBar.Value + 1
                    ProgressBar.Refresh()

                    ' With a work zone set (lrabzonex1 not -1) and irabzone 0, points outside the
                    ' x and y bounds are skipped uncounted, after the progress bar has already
                    ' advanced.
                    If Module1.lrabzonex1 <> -1 And irabzone = 0 Then
                        If _pileXs(ir) < Module1.lrabzonex1_ Or _pileXs(ir) > Module1.lrabzonex2_ Then Continue For
                        If lprfy(ir) < Module1.lrabzoney1_ Or lprfy(ir) > Module1.lrabzoney2_ Then Continue For
                    End If

                    _pointX = _pileXs(ir) : _pointY = lprfy(ir)

                    ' Waits, pumping messages, until b_mouse clears, so the simulated move does
                    ' not overlap real mouse handling.
                    Do While b_mouse
                        Application.DoEvents()
                    Loop
                    ' The following code reads b_riss, _firstWellIndex and _secondWellIndex after
                    ' the simulated move at the row's point; b_riss set jumps straight to the
                    ' restore at label 11.
                    _isPointPending = 1
                    P1_MouseMove(DrawingPanel, New MouseEventArgs(Windows.Forms.MouseButtons.None, 0, _pointX, _pointY, 0))
                    If b_riss Then GoTo 11

                    ' With plan_skv.CheckBox1 checked, two wells must agree in LskvTable: first
                    ' the count in column 1, then the entries in columns 2 to count+1. For counts
                    ' of 3 and 3, columns 2, 3 and 4 are compared, and any mismatch adds to ir1
                    ' and skips the point.
                    If plan_skv.CheckBox1.Checked And _secondWellIndex <> -1 Then


                        If Module1.LskvTable(_firstWellIndex, 1) <> Module1.LskvTable(_secondWellIndex, 1) Then
                            ir1 = ir1 + 1 : Continue For
                        Else

                            For iss = 1 To Module1.LskvTable(_firstWellIndex, 1)
                                If Module1.LskvTable(_firstWellIndex, iss + 1) <> Module1.LskvTable(_secondWellIndex, iss + 1) Then
                                    ir1 = ir1 + 1 : GoTo m1
                                End If
                            Next iss

                        End If
                    End If

                    ' ns counts points with a second well (interpolated, per the message) and ns3
                    ' those without (copied from the nearest).
                    If _secondWellIndex <> -1 Then ns = ns + 1 Else ns3 = ns3 + 1

                    ' The simulated click on the panel creates the well at the current point.
                    P1_Click(DrawingPanel, New EventArgs)

                End If
m1:
            Next ir
            ' ir1 decides whether the summary adds a line with the skipped count.
            If ns <> 0 Or ns3 <> 0 Then
                If ir1 = 0 Then
                    MsgBox("Искусственные скважины созданы." & vbCrLf & vbCrLf &
                                "Общее количество созданных скважин - " & Format(ns + ns3, "0") & vbCrLf &
                                "Количество скважин, созданных методом интерполяции - " & Format(ns, "0") & vbCrLf &
                                "Количество скважин, созданных копированием ближайшей - " & Format(ns3, "0"),
                               MsgBoxStyle.Information, "Искусственная скважина")
                End If
                If ir1 > 0 Then
                    MsgBox("Искусственные скважины созданы." & vbCrLf & vbCrLf &
                               "Общее количество созданных скважин - " & Format(ns + ns3, "0") & vbCrLf &
                               "Количество скважин, созданных методом интерполяции - " & Format(ns, "0") & vbCrLf &
                               "Количество скважин, созданных копированием ближайшей - " & Format(ns3, "0") & vbCrLf &
                               "Количество скважин, не созданных из-за разнородного состава скважин на схеме - " & Format(ir1, "0"),
                               MsgBoxStyle.Information, "Искусственная скважина")
                End If
            Else

                If ir1 = 0 Then MsgBox("Искусственные скважины не были созданы.",
                          MsgBoxStyle.Exclamation, "Искусственная скважина")
                If ir1 > 0 Then MsgBox("Искусственные скважины не были созданы. Все заданные на схеме скважины имеют разнородный состав.",
                          MsgBoxStyle.Exclamation, "Искусственная скважина")
            End If

10:
            ' Label 10 is also reached from the row-limit exit, so this advice shows only if some
            ' wells were made.
            If ns <> 0 Or ns3 <> 0 Then
                MsgBox("После создания искусственных скважин рекомендуется повторно выполнить проверку исходных данных по скважинам.",
                   MsgBoxStyle.Information, "Искусственная скважина")
            End If

11:
            ProgressBar.Visible = 0
            sh_skv.Width = shir
            sh_skv.Height = vis
            sh_skv.Opacity = 100
            sh_skv.ShowInTaskbar = 1
            sh_skv.Refresh()
            _isPointPending = 0

            ' Resets the mode, closes plan_skv and returns the cursor to default.
            i_trans_plan = 0
            plan_skv.Close()
            ToolStripButton27.Checked = 0
            DrawingPanel.Cursor = Cursors.Default

            ' Answering Yes runs the ToolStripButton17 click handler to rebind the boreholes to
            ' the foundations.
            If ns <> 0 Or ns3 <> 0 Then
                i = MsgBox("Выполнить перепривязку скважин к фундаментам ?",
                 MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Искусственная скважина")
                If i = MsgBoxResult.Yes Then ToolStripButton17_Click(ToolStripButton17, New EventArgs)
            End If


        End If

    End Sub

    Private Sub CheckBox11_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox11.CheckedChanged

        If Not IsLoaded Then Exit Sub

        ' Redraws only after IsLoaded is set.
        ris()


    End Sub

    Private Sub P1_ParentChanged(sender As Object, e As EventArgs) Handles DrawingPanel.ParentChanged

    End Sub
End Class
