Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Linq
Imports System.Text
Imports System.Collections.Generic
Namespace FormsGroup

' The forms that callers show and read, each opened the way its caller opens it.
Public MustInherit Class FormsTestSteps
    ' The program's default form instances live on its UI thread: use this only inside Ui.Run.
    Friend Shared ReadOnly Property F As Global.rennolix.My.MyProject.MyForms
        Get
            ' Each read goes through My.Forms, which builds a form's default instance on first use
            ' and builds a new one once the old one is disposed; the tests check IsDisposed to
            ' show that a close kept the same instance.
            Return Global.rennolix.My.MyProject.Forms
        End Get
    End Property

    ' No cap, or one cap "Ф1" on row 1 of PileGrid with its data stored from the fields by Form1's
    ' own prisvoenie; PileGrid gets its rows back afterwards.
    Protected Shared Sub WithCaps(n As Integer, a As Action)
        ' The row count is read before anything changes so that the Finally can set PileGrid back
        ' to it.
        Dim m = Ui.MainWindow
        Dim rows = Ui.Run(Function() m.PileGrid.Rows)
        Ui.Run(Sub()
                   ' The grid is edited with Ms1ChangeIndex at 1 and set back to 0 before
                   ' prisvoenie runs; the Finally brackets its row change the same way.
                   Ms1ChangeIndex = 1
                   ' Row 0 is left above the data, so n = 0 leaves one row and n = 1 leaves two
                   ' rows, with the cap on row 1.
                   m.PileGrid.Rows = n + 1
                   If n = 1 Then
                       m.PileGrid.Row = 1
                       ' Column 0 gets "1к" and column 1 gets the cap's name "Ф1".
                       m.PileGrid.Col = 0 : m.PileGrid.Text = "1к" : m.PileGrid.Col = 1 : m.PileGrid.Text = "Ф1"
                   End If
                   Ms1ChangeIndex = 0
                   If n = 1 Then
                       ' The cap's name is placed in sros(1, 1) before prisvoenie runs, so the
                       ' stored row starts with the same name that the grid shows.
                       sros(1, 1) = "Ф1"
                       ' _currentGridRow is non-public, so it is set through reflection to Short
                       ' 1, the row just filled, before prisvoenie reads it.
                       GetType(Form1).GetField("_currentGridRow", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(m, CShort(1))
                       Handler(m, "prisvoenie")
                   End If
               End Sub)
        ' The action runs inside Try so that the grid, the arrays and the window are put back even
        ' when one of its asserts throws.
        Try
            a()
        Finally
            Ui.Run(Sub()
                       Ms1ChangeIndex = 1 : m.PileGrid.Rows = rows : Ms1ChangeIndex = 0
                       ' Indices 0 to 165 of sros row 1 and every column of RosnTable row 1 are
                       ' cleared, so the next test starts with no stored cap.
                       For j As Integer = 0 To 165 : sros(1, j) = Nothing : Next
                       For j As Integer = 0 To RosnTable.GetUpperBound(1) : RosnTable(1, j) = Nothing : Next
                       ' A dialog left open by a failed test can leave the main window disabled,
                       ' so it is enabled here again.
                       m.Enabled = True
                   End Sub)
        End Try
    End Sub
End Class

Public Class SettlementSettingsFormTests
    Inherits FormsTestSteps

    <Fact>
    Public Sub TheSettlementMenuOpensOsForTheCapAndApplyStoresItsSettings()
        WithCaps(1, Sub()
                       Dim m = Ui.MainWindow
                       ' The settlement module is not here: the start left its menu disabled (Timer10).
                       Ui.Answering(Sub()
                                        ' The menu item is enabled by hand so that pressing
                                        ' _erfeh_1 reaches its handler.
                                        m.erfeh1.Enabled = True
                                        Ui.Press(m._erfeh_1)
                                    End Sub)
                       ' While F.os is open, the main window stays disabled and Command4 is
                       ' available.
                       Assert.True(Ui.Run(Function() F.os.Visible AndAlso Not m.Enabled AndAlso F.os.Command4.Enabled))
                       ' The text in Text3 is kept here and written back at the end, so later
                       ' tests see the form as it was.
                       Dim kept = Ui.Run(Function() F.os.Text3.Text)
                       Ui.Run(Sub()
                                  F.os.Text3.Text = "2.5"
                                  ' Command4 takes the typed "2.5" into the cap's data; Close
                                  ' follows so the next assert can check what closing does.
                                  F.os.Command4.PerformClick()
                                  F.os.Close()
                              End Sub)
                       ' The value from Text3 ends up at index 125 of the cap's row in sros.
                       Assert.Equal("2.5", Ui.Run(Function() sros(1, 125)))
                       ' Closing only hides F.os, because the instance is not disposed, and the
                       ' main window gets its Enabled state back.
                       Assert.True(Ui.Run(Function() Not F.os.Visible AndAlso Not F.os.IsDisposed AndAlso m.Enabled))
                       Ui.Run(Sub() F.os.Text3.Text = kept)
                   End Sub)
    End Sub
End Class

Public Class AutocadSettingsFormTests
    Inherits FormsTestSteps

    <Fact>
    Public Sub MainForm2OpensAcadInItsModeAndClosingGivesThePlanModeBack()
        ' The click handler is called directly, with its own menu item as the sender.
        Ui.Run(Sub() F.MainForm2.m_nastr_Click(F.MainForm2.m_nastr, EventArgs.Empty))
        ' AcdIndex is 1 while acad is open from MainForm2.
        Assert.True(Ui.Run(Function() F.acad.Visible AndAlso Not F.MainForm2.Enabled AndAlso AcdIndex = 1))
        ' In this mode Label1(2) reads "Пунктир", Combo1(6) is shown and Combo1(2) is hidden.
        Assert.True(Ui.Run(Function() F.acad.Label1(2).Text = "Пунктир" AndAlso F.acad.Combo1(6).Visible AndAlso Not F.acad.Combo1(2).Visible))
        Ui.Run(Sub() F.acad.Close())
        ' Closing hides acad without disposing it, re-enables MainForm2 and sets AcdIndex back to
        ' 0.
        Assert.True(Ui.Run(Function() Not F.acad.Visible AndAlso Not F.acad.IsDisposed AndAlso F.MainForm2.Enabled AndAlso AcdIndex = 0))
        ' Shown again, as PlanForm shows it, it has the plan settings back.
        Ui.Run(Sub() F.acad.Show())
        ' The plan layout is the reverse of the one above: Label1(2) is empty with the lbl1_color
        ' back colour, Combo1(6) is hidden and Combo1(2) is shown.
        Assert.True(Ui.Run(Function() F.acad.Label1(2).Text = "" AndAlso F.acad.Label1(2).BackColor = lbl1_color AndAlso Not F.acad.Combo1(6).Visible AndAlso F.acad.Combo1(2).Visible))
        Ui.Run(Sub() F.acad.Close())
    End Sub

    ' PlanForm's button lists the axes of the scheme (sh_os: name and direction) in acad.
    <Fact>
    Public Sub PlanFormOpensAcadWithTheAxesOfTheScheme()
        ' The five values are boxed into one array so that a single call on the UI thread reads
        ' them all; the Finally writes them back.
        Dim kept = Ui.Run(Function() New Object() {F.BoreholeForm.Text2.Text, F.BoreholeForm.Text4.Text, F.sh_skv.MS1.Rows, F.sh_f.MS1.Rows, F.sh_os.MS1.Rows})
        Try
            Ui.Answering(Sub()
                             F.BoreholeForm.Text2.Text = "1" : F.BoreholeForm.Text4.Text = "1"
                             ' Two rows each means a header row plus one data row, so the scheme
                             ' has one borehole row and one cap row.
                             F.sh_skv.MS1.Rows = 2 : F.sh_f.MS1.Rows = 2
                             ' Row 1 gets the axis name "А" in column 0 and its direction "1" in
                             ' column 3.
                             F.sh_os.MS1.Rows = 3 : F.sh_os.MS1.TextMatrix(1, 0) = "А" : F.sh_os.MS1.TextMatrix(1, 3) = "1"
                             Handler(F.PlanForm, "ToolStripButton47_Click")
                         End Sub)
            Assert.True(Ui.Run(Function() F.acad.Visible AndAlso Not F.PlanForm.Enabled))
            ' The first item joins the name and the direction with three spaces between them: "А"
            ' and "1" give "А   1".
            Assert.Equal("А   1", Ui.Run(Function() CStr(F.acad.Combo1(4).Items(0))))
            Ui.Run(Sub() F.acad.Close())
            Assert.True(Ui.Run(Function() F.PlanForm.Enabled AndAlso Not F.acad.Visible))
        Finally
            Ui.Run(Sub()
                       F.BoreholeForm.Text2.Text = CStr(kept(0)) : F.BoreholeForm.Text4.Text = CStr(kept(1))
                       ' sh_os is cut to 1 row before the kept count is set, which drops the rows
                       ' holding the typed axis first.
                       F.sh_skv.MS1.Rows = CInt(kept(2)) : F.sh_f.MS1.Rows = CInt(kept(3)) : F.sh_os.MS1.Rows = 1 : F.sh_os.MS1.Rows = CInt(kept(4))
                       ' PlanForm is enabled again here in case a failure left it disabled.
                       F.PlanForm.Enabled = True
                   End Sub)
        End Try
    End Sub
End Class

Public Class SchemeTablesFormTests
    Inherits FormsTestSteps

    ' PlanForm's buttons show the tables of boreholes and caps; closing one only hides it, so
    ' the rows that PlanForm placed stay for the scheme.
    <Fact>
    Public Sub PlanFormShowsTheBoreholeAndCapTablesAndClosingKeepsTheirRows()
        For Each t In {"ToolStripButton3_Click", "ToolStripButton4_Click"}
            ' A Func is used so that each call inside Ui.Run finds the grid on the UI thread;
            ' ToolStripButton3 maps to sh_skv and ToolStripButton4 to sh_f.
            Dim table As Func(Of AxMSFlexGridLib.AxMSFlexGrid) = Function() If(t = "ToolStripButton3_Click", F.sh_skv.MS1, F.sh_f.MS1)
            Dim rows = Ui.Run(Function() table().Rows)
            Ui.Run(Sub()
                       ' One extra row is added before the button is pressed, so the assert after
                       ' the close can show that the grid kept it.
                       table().Rows = rows + 1
                       Handler(F.PlanForm, t)
                   End Sub)
            ' FindForm gives the form that holds the grid; the handler name is passed as the
            ' assert's message so a failure shows which button it was.
            Assert.True(Ui.Run(Function() table().FindForm().Visible), t)
            Ui.Run(Sub() table().FindForm().Close())
            Assert.True(Ui.Run(Function() Not table().FindForm().Visible AndAlso table().Rows = rows + 1), t)
            ' The grid goes back to its first row count before the next button is tested.
            Ui.Run(Sub() table().Rows = rows)
        Next
    End Sub
End Class

Public Class LoadsFormsTests
    Inherits FormsTestSteps

    <Fact>
    Public Sub TheLoadsButtonOpensKombiAndTheEditedCombinationGoesIntoTheCap()
        WithCaps(1, Sub()
                       Dim m = Ui.MainWindow
                       Ui.Answering(Sub() Ui.Press(m.Command31))
                       Assert.True(Ui.Run(Function() F.kombi.Visible))
                       ' Two combinations; N of the second typed in (RosnTable keeps 6 values a row).
                       Ui.Answering(Sub()
                                        ' Text1_Validated is called by hand because setting Text
                                        ' does not raise validation; it takes the count of 2
                                        ' combinations.
                                        F.kombi.Text1.Text = "2"
                                        Handler(F.kombi, "Text1_Validated")
                                        F.kombi.MS1.Row = 2 : F.kombi.MS1.Col = 1
                                        ' The double-click on row 2, column 1 opens a prompt, and
                                        ' Answering replies "150,5" with a decimal comma.
                                        Handler(F.kombi, "MS1_DblClick")
                                    End Sub, "150,5")
                       Ui.Run(Sub()
                                  F.kombi.Close()
                                  ' prisvoenie runs after the close, which copies kombi's table
                                  ' into RosnTable row 1.
                                  Handler(m, "prisvoenie")
                              End Sub)
                       ' Index 1 holds the count. The first combination fills indices 2 to 7, so
                       ' the second one starts at 2 + 6 = 8, which is where its N of 150.5 sits;
                       ' index 9 is its next value, 0.
                       Assert.Equal("2", Ui.Run(Function() RosnTable(1, 1)))
                       Assert.Equal("150.5", Ui.Run(Function() RosnTable(1, 8)))
                       Assert.Equal("0", Ui.Run(Function() RosnTable(1, 9)))
                       Assert.True(Ui.Run(Function() Not F.kombi.Visible AndAlso Not F.kombi.IsDisposed))
                       ' The kombi grid's rows are set to 2 at the end of the test.
                       Ui.Run(Sub() F.kombi.MS1.Rows = 2)
                   End Sub)
    End Sub

    ' Form1 starts these timers and loops until they answer (Form1.7.vb PasteReportImages,
    ' Form1.5.vb the pedestal combinations).
    <Fact>
    Public Sub PolezAndKolpodTimersEndTheWaitsOfForm1()
        Ui.Run(Sub()
                   ' Each flag is set just before its timer is enabled, so the first tick sees it.
                   s_pole = "Ф1" : F.polez.Timer2.Enabled = True
                   TimCount = 0 : F.kolpod.Timer1.Enabled = True
               End Sub)
        ' The timers tick on the UI thread, so the test thread polls until s_pole is emptied and
        ' TimCount has moved from 0.
        Assert.True(Ui.WaitFor(Function() s_pole = "" AndAlso TimCount <> 0))
        ' Assert.Same compares references: the bitmap in PolezP1Bitmap must be the same object
        ' that p1 shows.
        Assert.Same(Ui.Run(Function() PolezP1Bitmap), Ui.Run(Function() F.polez.p1.Image))
    End Sub
End Class

Public Class LicenceAgreementFormTests
    Inherits FormsTestSteps

    <Fact>
    Public Sub TheAgreementOpensAndAcceptingGivesTheWindowBackWritingNoFile()
        Dim m = Ui.MainWindow
        ' The file name joins stempdir_ and the processor ID with ".txt", and is built on the UI
        ' thread.
        Dim file = Ui.Run(Function() stempdir_ & m.GetProcessorID() & ".txt")
        ' Nothing means the file was absent, which the Finally uses to decide between deleting and
        ' writing back.
        Dim kept As Byte() = If(IO.File.Exists(file), IO.File.ReadAllBytes(file), Nothing)
        Try
            ' File.Delete does not throw when the file is missing, so this also works when nothing
            ' was there.
            IO.File.Delete(file)
            Ui.Run(Sub() Ui.Press(m.ToolStripMenuItem3))
            Assert.True(Ui.Run(Function() F.sogl.Visible AndAlso Not m.Enabled))
            Ui.Run(Sub() Ui.Press(F.sogl.Button1))
            ' Accepting the agreement must not create the file.
            Assert.False(IO.File.Exists(file))
            Assert.True(Ui.Run(Function() m.Enabled AndAlso Not F.sogl.Visible))
            ' Unregistered (the key menu shown), Timer33 checks no file.
            Ui.Run(Sub() Handler(m, "Timer33_Tick"))
            Assert.False(Ui.Run(Function() F.sogl.Visible))
        Finally
            Ui.Run(Sub()
                       If F.sogl.Visible Then F.sogl.Close()
                       m.Enabled = True
                   End Sub)
            ' If there was no file at the start, any file made during the test is removed;
            ' otherwise the original bytes are written back.
            If kept Is Nothing Then IO.File.Delete(file) Else IO.File.WriteAllBytes(file, kept)
        End Try
    End Sub
End Class

Public Class RevitExportFormTests
    Inherits FormsTestSteps

    ' PlanForm's "Revit" button waits for the choice made in revit; with no caps the cap export
    ' ends with its message, and cancelling ends the export quietly.
    <Theory>
    <InlineData(True, "Не заданы ростверки.")>
    <InlineData(False, Nothing)>
    Public Sub PlanFormsRevitButtonTakesTheChoiceMadeInRevit(choose As Boolean, said As String)
        ' The message list is assigned inside the nested lambdas and read after WithCaps returns.
        Dim answers As List(Of String) = Nothing
        WithCaps(0, Sub()
                        answers = Ui.Answering(
                            Sub()
                                ' The Windows Forms timer ticks on the UI thread while
                                ' ToolStripButton48_Click is still waiting. It checks every 100 ms
                                ' until revit is shown, then stops so that it clicks only once.
                                Dim t As New Timer With {.Interval = 100}
                                AddHandler t.Tick, Sub()
                                                       If Not F.revit.Visible Then Exit Sub
                                                       t.Stop()
                                                       F.revit.RadioButton3.Checked = True
                                                       ' Button1 makes the choice and Button2 cancels it.
                                                       If choose Then F.revit.Button1.PerformClick() Else F.revit.Button2.PerformClick()
                                                   End Sub
                                t.Start()
                                Handler(F.PlanForm, "ToolStripButton48_Click")
                                ' The timer is disposed only after the handler has returned.
                                t.Dispose()
                            End Sub)
                    End Sub)
        ' i_revit is 2 after a choice and 0 after a cancel.
        Assert.Equal(If(choose, 2, 0), Ui.Run(Function() CInt(i_revit)))
        ' A choice made with no caps gives exactly one message; a cancel gives none.
        Assert.Equal(If(said Is Nothing, 0, 1), answers.Count)
        If said IsNot Nothing Then Assert.Contains(said, answers(0))
        Assert.True(Ui.Run(Function() F.PlanForm.Enabled AndAlso Not F.revit.Visible))
    End Sub
End Class

Public Class PileCapacityFormsTests
    Inherits FormsTestSteps

    ' red_paket's choice is replayed by PileCapacityForm.Timer2: index 0 is the menu item argreg.
    <Fact>
    Public Sub TheNegativeFrictionChoiceIsReplayedByTimer2()
        ' The state read here is compared after the replay to show that Timer2 changed argreg.
        Dim before = Ui.Run(Function() F.PileCapacityForm.argreg.Checked)
        ' Closing red_paket activates PileCapacityForm, which redraws its pile (and, with no
        ' borehole here, says it can't): the dialogs are answered while Timer2 runs.
        Ui.Answering(Sub()
                         F.red_paket.Show()
                         F.red_paket.ComboBox1.SelectedIndex = 0
                         F.red_paket.Button1.PerformClick()
                         Dim sw = Stopwatch.StartNew()
                         ' DoEvents lets Timer2 tick on this thread, checking every 10 ms for up
                         ' to 20 s. If b_red is still set at the timeout, the assert below fails.
                         Do While b_red AndAlso sw.ElapsedMilliseconds < 20000
                             Application.DoEvents()
                             Threading.Thread.Sleep(10)
                         Loop
                     End Sub)
        Assert.False(Ui.Run(Function() b_red))
        Assert.NotEqual(before, Ui.Run(Function() F.PileCapacityForm.argreg.Checked))
        Assert.False(Ui.Run(Function() F.red_paket.Visible))
        ' argreg_Click is called directly, with argreg as its sender.
        Ui.Run(Sub() F.PileCapacityForm.argreg_Click(F.PileCapacityForm.argreg, EventArgs.Empty))
    End Sub
End Class

Public Class BoreholeFormsTests
    Inherits FormsTestSteps

    <Fact>
    Public Sub ThePitButtonOpensForm_3AndClosingEnablesBoreholeForm()
        Ui.Run(Sub() Handler(F.BoreholeForm, "Command1_Click"))
        ' Opening Form_3 disables BoreholeForm, and its Button1 enables it again.
        Assert.True(Ui.Run(Function() F.Form_3.Visible AndAlso Not F.BoreholeForm.Enabled))
        Ui.Run(Sub() F.Form_3.Button1.PerformClick())
        Assert.True(Ui.Run(Function() F.BoreholeForm.Enabled))
        Ui.Run(Sub() Handler(F.BoreholeForm, "Label31_Click"))
        Assert.True(Ui.Run(Function() F.vyg.Visible))
        Ui.Run(Sub() F.vyg.Button1.PerformClick())
    End Sub
End Class

Public Class MainWindowFormsTests
    Inherits FormsTestSteps

    <Fact>
    Public Sub TheHelpMenuOpensTheAboutBox()
        Dim m = Ui.MainWindow
        ' Item 5 of GbfdsMenuArray opens Form2.
        Ui.Run(Sub() Ui.Press(m.GbfdsMenuArray(5)))
        Assert.True(Ui.Run(Function() F.Form2.Visible))
        Ui.Run(Sub() F.Form2.Button1.PerformClick())
        Assert.False(Ui.Run(Function() F.Form2.Visible))
    End Sub

    <Fact>
    Public Sub TheRebarListKeepsTheChosenDiametersInSortd()
        Dim m = Ui.MainWindow
        Ui.Run(Sub() Ui.Press(m.m_sort))
        Assert.True(Ui.Run(Function() F.sort.Visible AndAlso Not m.Enabled))
        Ui.Run(Sub()
                   F.sort.CheckBox1.Checked = False
                   F.sort.Button1.PerformClick()
               End Sub)
        ' With CheckBox1 cleared and Button1 pressed, sortd(0) is False and sortd(1) stays True.
        Assert.True(Ui.Run(Function() Not sortd(0) AndAlso sortd(1) AndAlso m.Enabled AndAlso Not F.sort.Visible))
        Ui.Run(Sub() F.sort.CheckBox1.Checked = True)
        ' Ticking the box again sets sortd(0) straight away, without Button1.
        Assert.True(Ui.Run(Function() sortd(0)))
    End Sub

    <Fact>
    Public Sub TheTestCountMenuOpensIspitanWithItsTable()
        WithCaps(1, Sub()
                       Dim m = Ui.MainWindow
                       Ui.Answering(Sub() Ui.Press(m.m_ispitan))
                       Assert.True(Ui.Run(Function() F.ispitan.Visible AndAlso Not m.Enabled AndAlso F.ispitan.dgv1.ColumnCount > 0))
                       Ui.Run(Sub() F.ispitan.Close())
                       Assert.True(Ui.Run(Function() m.Enabled AndAlso Not F.ispitan.IsDisposed))
                   End Sub)
    End Sub

    ' The update check fetches its list through keyhttp; the proxy setting points it at a
    ' listener on this machine. A list whose newest version is this one says so; with a free
    ' update the download goes through keyhttp again, which finds no updater here.
    <Theory>
    <InlineData("1", "самой последней")>
    <InlineData("3", "Программа обновления не найдена")>
    Public Sub TheUpdateCheckGoesThroughKeyhttp(build As String, lastSaid As String)
        ' Port 0 lets the system pick a free port, which is read back from LocalEndpoint for the
        ' proxy setting.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim asked As String = ""
        Dim serve = Threading.Tasks.Task.Run(
            Sub()
                ' The task serves exactly one connection, then closes the stream and the client.
                Using client = listener.AcceptTcpClient(), s = client.GetStream()
                    Dim r As New IO.StreamReader(s, Encoding.ASCII)
                    ' The first line is the request line, which the assert below searches for the
                    ' path.
                    asked = r.ReadLine()
                    ' Header lines are skipped up to the blank line. At end of stream ReadLine
                    ' gives Nothing, which VB compares as equal to "", so the loop also ends
                    ' there.
                    Do While r.ReadLine() <> "" : Loop
                    ' The list is one quoted record with build as its fourth field, followed by a
                    ' line "end".
                    Dim body = Encoding.ASCII.GetBytes("""SV"",""6"",""20"",""" & build & """,""0"",""0"",""0""" & vbCrLf & """end""" & vbCrLf)
                    ' Content-Length counts the bytes of the body, and Connection: close ends the
                    ' exchange after it.
                    Dim head = Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                    s.Write(head, 0, head.Length) : s.Write(body, 0, body.Length)
                End Using
            End Sub)
        Dim m = Ui.MainWindow
        Dim kept = Ui.Run(Function() New Object() {b_proxy, s_proxy_adress, s_proxy_port})
        Try
            Ui.Run(Sub()
                       b_proxy = True : s_proxy_adress = "127.0.0.1"
                       s_proxy_port = CStr(CType(listener.LocalEndpoint, IPEndPoint).Port)
                   End Sub)
            Dim said = Ui.Answering(Sub() m.CheckForUpdates())
            ' Waiting on the task proves that the request arrived and the reply was written,
            ' within 5 s.
            Assert.True(serve.Wait(5000))
            Assert.Contains("/program/new_version.txt", asked)
            ' Only the last message is checked, because a case can show other messages before it.
            Assert.Contains(lastSaid, said.Last())
            Assert.True(Ui.Run(Function() m.Enabled AndAlso Not F.keyhttp.Visible AndAlso i_keyform = 0))
        Finally
            ' The listener is stopped in the Finally so that its port is released even when no
            ' request came.
            listener.Stop()
            Ui.Run(Sub()
                       b_proxy = CBool(kept(0)) : s_proxy_adress = CStr(kept(1)) : s_proxy_port = CStr(kept(2))
                       m.Enabled = True
                   End Sub)
        End Try
    End Sub
End Class
End Namespace
