Imports rennolix.My
Namespace RetainingWallGroup


' The retaining-wall loads window (Form1_) and its scheme (Form_gr).
Public Class RetainingWallTests

    ' A wall typed in: b 0.4, H 3, h1 0.5, h2 2.5, h 0.6, Q1 1 t/m2, B1 1.5, B 3, backfill
    ' YI' 1.9 / YII' 1.8 t/m3, ФI' 28 / ФII' 30 degrees, no cohesion, no Q2.
    Private Shared Function Wall() As Form1_
        Dim w = MyProject.Forms.Form1_
        w.Show()
        w.Enabled = True
        If w.Check3.Checked Then w.Check3.Checked = False
        Dim boxes() As Short = {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 11, 25, 26, 27, 28, 29}
        Dim values() As String = {"0.4", "3", "0.5", "2.5", "0.6", "1", "", "1.5", "3", "1.8", "28", "1.9", "30", "0", "0", "0"}
        For i = 0 To boxes.Length - 1
            w.InputBoxes(boxes(i)).Text = values(i)
        Next
        Return w
    End Function

    ' The main window is up and its first activation is done, as before a user's first step.
    Private Shared Sub Started()
        Ui.MainWindow.ToString()
        Assert.True(Ui.WaitFor(Function() kaktiv = 1 AndAlso Not load_f, 60000))
    End Sub

    Private Shared Sub Leave()
        Ui.Answering(Sub()
                         Dim f = MyProject.Forms
                         If f.Form3.Visible Then f.Form3.Close()
                         f.Form_gr.Visible = False
                         f.Form1_.Check1.Checked = False
                         f.Form1_.Enabled = True
                         f.Form1_.Visible = False
                         Ui.MainWindow.Enabled = True
                     End Sub)
    End Sub

    <Fact>
    Public Sub LoadsOfTheTypedWallGoToTheMainWindow()
        Started()
        Try
            Dim said = Ui.Answering(Sub()
                                        Dim w = Wall()
                                        w.Command3.PerformClick()
                                    End Sub)
            Assert.Empty(said)
            ' N per metre = slab B*h*2.5 + wall b*H*2.5 + soil right B1*h2*YI' + soil left
            ' h1*(B-B1-b)*YI' + Q1*(B-B1-b) = 4.5 + 3.0 + 7.125 + 1.045 + 1.1.
            Assert.Equal(16.77, Math.Round(n_nwalls, 3))
            ' The soil right of the wall (h2 2.5) presses harder than the soil left (h1 0.5).
            Assert.True(n_qwalls > 0)
            Assert.True(Ui.Run(Function() MyProject.Forms.Form1_.Command14.Enabled))
            Assert.Empty(Ui.Errors)
        Finally
            Leave()
        End Try
    End Sub

    ' The branches of the earth pressure: a backfill sloped at p = 15 degrees (Check3) and a
    ' seismic rating of 9 (Kc 0.1, the angle w of formula 100) both raise the pressure Q.
    <Fact>
    Public Sub SlopedBackfillAndSeismicityPressHarderThanTheLevelWall()
        Started()
        Try
            Dim q = Ui.Run(Function()
                               Dim w = Wall()
                               w.Command3.PerformClick()
                               Dim level = n_qwalls
                               w.GroupMenuItemFour.PerformClick()
                               w.Command3.PerformClick()
                               Dim seismic = n_qwalls
                               w.GroupMenuItemOne.PerformClick()
                               w.Check3.Checked = True
                               w.InputBoxes(29).Text = "15"
                               w.Command3.PerformClick()
                               Return {level, seismic, n_qwalls}
                           End Function)
            Assert.True(q(0) > 0)
            Assert.True(q(1) > q(0) * 1.1, q(0) & " -> " & q(1))
            Assert.True(q(2) > q(0) * 1.1, q(0) & " -> " & q(2))
        Finally
            Ui.Run(Sub() MyProject.Forms.Form1_.GroupMenuItemOne.PerformClick())
            Leave()
        End Try
    End Sub

    <Fact>
    Public Sub WrongEntriesAreMetByTheWallsOwnMessages()
        Started()
        Dim cases As New Dictionary(Of String, Action(Of Form1_)) From {
            {"Задайте толщину стены !", Sub(w) w.InputBoxes(0).Text = ""},
            {"Ошибка ! b+B1 > B !", Sub(w) w.InputBoxes(7).Text = "2.8"},
            {"Значения угла ро не должно превышать значение угла ф'!", Sub(w)
                                                                          w.Check3.Checked = True
                                                                          w.InputBoxes(29).Text = "35"
                                                                      End Sub}}
        Try
            For Each c In cases
                Dim disabled As Boolean
                Dim said = Ui.Answering(Sub()
                                            Dim w = Wall()
                                            c.Value.Invoke(w)
                                            w.Command3.PerformClick()
                                            disabled = Not w.Command14.Enabled And w.ExtraBox.BackColor = Drawing.Color.Red
                                        End Sub)
                Assert.Single(said)
                Assert.Contains(c.Key, said(0))
                ' The scheme can't be opened for a wall that was refused.
                Assert.True(disabled, c.Key)
            Next
        Finally
            Leave()
        End Try
    End Sub

    <Fact>
    Public Sub SchemeDrawsTheWallInItsViewsAndGivesTheWindowBack()
        Started()
        Try
            Dim said = Ui.Answering(Sub()
                                        Dim w = Wall()
                                        w.Command3.PerformClick()
                                        w.Command14.PerformClick()
                                        Dim g = MyProject.Forms.Form_gr
                                        Assert.True(g.Visible)
                                        Assert.False(w.Enabled)
                                        For Each b In New Button() {g.Command2, g.Command3, g.Command4}
                                            g.DiagramBox.Image = Nothing
                                            b.PerformClick()
                                            Assert.NotNull(g.DiagramBox.Image)
                                        Next
                                        ' The strip-load button redraws too (it had no handler).
                                        g.DiagramBox.Image = Nothing
                                        g.ToolStripButton7.PerformClick()
                                        Assert.NotNull(g.DiagramBox.Image)
                                        ' Minimized, the scheme is not laid out from its minimized size (on
                                        ' Windows that left the box no height, and drawing threw).
                                        Dim box = g.DiagramBox.Size, sw = Stopwatch.StartNew()
                                        g.WindowState = FormWindowState.Minimized
                                        Do While sw.ElapsedMilliseconds < 1000 : Application.DoEvents() : Loop
                                        Assert.Equal(box, g.DiagramBox.Size)
                                        g.WindowState = FormWindowState.Normal
                                        g.Close()
                                        Assert.False(g.Visible)
                                        Assert.True(w.Enabled)
                                    End Sub)
            Assert.Empty(said)
        Finally
            Leave()
        End Try
    End Sub

    ' With "Отчет" (Check1) ticked the calculation writes its report into the report window and
    ' sends WM_PASTE for its pictures (SendMessage, through the Win32 replacement); the program's
    ' timers go on after it, so a dialog that follows is answered.
    <Fact>
    Public Sub ReportOfTheTypedWallOpensInTheReportWindow()
        Started()
        Try
            Dim report As String = Nothing, frame As String = Nothing
            Dim said = Ui.Answering(Sub()
                                        Dim w = Wall()
                                        w.Check1.Checked = True
                                        w.Command3.PerformClick()
                                        Dim f3 = MyProject.Forms.Form3
                                        If f3.Visible Then report = f3.RichTextBox1.Text : frame = f3.Frame1.Text
                                        MsgBox("after the report")
                                    End Sub)
            Assert.Single(said)
            Assert.Contains("after the report", said(0))
            Assert.Equal("Расчет нагрузок на ростверк (подпорная стена) о грунта и полезной", frame)
            ' The load per metre by groups I / II of the typed wall (see the first test).
            Assert.Contains("P = 16.77 / 16.197", report)
            Assert.Contains("N = 16.77", report)
            Assert.Empty(Ui.Errors)
        Finally
            Leave()
        End Try
    End Sub
End Class
End Namespace
