Imports System.Linq
Imports rennolix.Tests.FormsGroup
Namespace SmallWindowsGroup

' The smaller windows of the main window, each reached the way its caller reaches it.
Public MustInherit Class SmallWindowSteps
    Inherits FormsTestSteps

    Protected Shared ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "small_windows") & Path.DirectorySeparatorChar

    Shared Sub New()
        IO.Directory.CreateDirectory(Dir)
    End Sub

    ' One cap "Ф1" within the demo limits: 4 piles of 0.3 m, 5 m long, in 2 rows under a cap
    ' 1.5 x 1.5 m (the main window's fields: piles, N, Mx, d, rows, Y, X, My, Tx, Ty, h/depth/
    ' length, Yк, Хк, R/Q/N/M, Nmin set, pedestal, Rb, Rbt), concrete B20; the fields get their
    ' texts back afterwards.
    Protected Shared Sub WithCap(a As Action)
        Dim m = Ui.MainWindow
        Dim v = {"4", "100", "5", "0.3", "2", "1.5", "1.5", "5", "2", "2", "1.2/1.7/5", "0.3", "0.3", "60/10/20/5", "80", "3", "3", "1", "1", "0", "0.6", "0.6", "0.6", "0.1", "1150", "105"}
        Dim old = Ui.Run(Function() Enumerable.Range(0, v.Length).Select(Function(i) m.Text2(i).Text).ToArray())
        Dim concrete = Ui.Run(Function() m.Combo1.SelectedIndex)
        Ui.Run(Sub()
                   For i = 0 To v.Length - 1 : m.Text2(i).Text = v(i) : Next
                   m.Combo1.SelectedIndex = 7
               End Sub)
        Try
            WithCaps(1, a)
        Finally
            Ui.Run(Sub()
                       For i = 0 To v.Length - 1 : m.Text2(i).Text = old(i) : Next
                       m.Combo1.SelectedIndex = concrete
                   End Sub)
        End Try
    End Sub
End Class

''' <summary>
''' The report viewer Form3: its menu items load a calculation's report file from the main
''' window's work folder (Form1.Text14), "Сохранить отчет" saves it beside the project under the
''' report's suffix, and closing deletes the report files.
''' </summary>
Public Class ReportViewerTests
    Inherits SmallWindowSteps

    ' A report file as the calculations write them (RichTextBox.SaveFile) in the work folder.
    Private Shared Function WriteReport(name As String, text As String) As String
        Return Ui.Run(Function()
                          Using r As New RichTextBox With {.Text = text}
                              r.SaveFile(Ui.MainWindow.Text14.Text & name)
                          End Using
                          Return Ui.MainWindow.Text14.Text & name
                      End Function)
    End Function

    <Fact>
    Public Sub ASlabReportIsShownSavedBesideTheProjectAndItsFileDeletedOnClose()
        Dim work = WriteReport("sysmxvpl.rrr", "Нижняя арматура As = 7.85 см2")
        Dim saved = Dir & "proj_плита_верх_Mx.rtf"
        If File.Exists(saved) Then File.Delete(saved)
        Ui.Run(Sub()
                   F.Form3.Show()
                   F.Form3.SlabMxTopItem.PerformClick()
                   Assert.Equal("Плита верхняя сетка Mx", F.Form3.Frame1.Text)
                   Assert.Contains("As = 7.85", F.Form3.RichTextBox1.Text)
                   ' The title the main window gives the report of a project saved as proj.sva.
                   F.Form3.Text = "Zenmetro - Ростверк ( " & Dir & "proj.rtf )"
               End Sub)
        Dim said = Ui.Answering(Sub() F.Form3.SaveReportItem.PerformClick())
        Assert.Contains(said, Function(s) s.Contains("Отчет сохранен"))
        Assert.True(File.Exists(saved))
        Ui.Run(Sub() F.Form3.Close())
        Assert.False(File.Exists(work))
    End Sub

    ''' <summary>The retaining wall's loads (m_podp) are saved under their own suffix, not over the
    ''' file of the cap's report saved before them.</summary>
    <Fact>
    Public Sub TheRetainingWallReportIsSavedUnderItsOwnSuffix()
        WriteReport("sysrostv.rrr", "Cap F1")
        WriteReport("sys$$$.rrr", "Wall loads")
        Dim cap = Dir & "proj_ростверк.rtf", wall = Dir & "proj_подпорная_стена.rtf"
        File.Delete(cap) : File.Delete(wall)
        Try
            Ui.Run(Sub()
                       F.Form3.Show()
                       F.Form3.Text = "Zenmetro - Ростверк ( " & Dir & "proj.rtf )"
                       F.Form3.PileCapItem.PerformClick()
                   End Sub)
            Ui.Answering(Sub() F.Form3.SaveReportItem.PerformClick())
            Ui.Run(Sub() F.Form3.m_podp.PerformClick())
            Ui.Answering(Sub() F.Form3.SaveReportItem.PerformClick())
            Ui.Run(Sub()
                       Using r As New RichTextBox
                           r.LoadFile(cap)
                           Assert.Equal("Cap F1", r.Text.Trim())
                           r.LoadFile(wall)
                           Assert.Equal("Wall loads", r.Text.Trim())
                       End Using
                   End Sub)
        Finally
            Ui.Run(Sub() F.Form3.Close())
        End Try
    End Sub

    <Fact>
    Public Sub AMissingReportIsToldAndNothingIsSavedBeforeTheProjectIs()
        Dim work = WriteReport("sysmx.rrr", "Подколонник")
        Try
            Ui.Run(Sub()
                       F.Form3.Show()
                       F.Form3.PedestalMxItem.PerformClick()
                       File.Delete(work)
                   End Sub)
            Dim said = Ui.Answering(Sub() F.Form3.PedestalMyItem.PerformClick())
            Assert.Contains(said, Function(s) s.Contains("Не могу загрузить расчет армирования подколонника вдоль Мy"))
            ' The caption stays that of the report last shown.
            Assert.Equal("Подколонник Mx", Ui.Run(Function() F.Form3.Frame1.Text))
            Ui.Run(Sub() F.Form3.Text = "Отчет")
            said = Ui.Answering(Sub() F.Form3.SaveReportItem.PerformClick())
            Assert.Contains(said, Function(s) s.Contains("Сохраните предварительно расчет"))
            said = Ui.Answering(Sub() F.Form3.OpenReportItem.PerformClick())
            Assert.Contains(said, Function(s) s.Contains("Сохраните предварительно расчет"))
        Finally
            Ui.Run(Sub() F.Form3.Close())
        End Try
    End Sub

    ''' <summary>"Открыть в другой программе" saves the report as projxxx.rtf and hands it on as
    ''' the main window's items hand theirs: with no opener under Mono, to explorer.exe beside the program.</summary>
    <Fact>
    Public Sub AReportOpenedInAnotherProgramIsSavedAndHandedOn()
        Dim saved = Dir & "projxxx.rtf"
        If File.Exists(saved) Then File.Delete(saved)
        Dim cmd = Function(p As Process)
                      Try
                          Return File.ReadAllText("/proc/" & p.Id & "/cmdline")
                      Catch ex As Exception
                          Return ""
                      End Try
                  End Function
        Try
            Ui.Run(Sub()
                       F.Form3.Show()
                       F.Form3.RichTextBox1.Text = "As = 7.85 cm2"
                       F.Form3.Text = "Zenmetro - Ростверк ( " & Dir & "proj.rtf )"
                   End Sub)
            Assert.Empty(Ui.Answering(Sub() F.Form3.OpenReportItem.PerformClick()))
            Assert.Contains("As = 7.85", File.ReadAllText(saved))
            Dim shown As Process = Nothing
            Assert.True(Ui.WaitFor(Function()
                                       shown = Process.GetProcesses().FirstOrDefault(Function(p) cmd(p).Contains("explorer.exe") AndAlso cmd(p).Contains(saved))
                                       Return shown IsNot Nothing
                                   End Function))
            shown.Kill()
        Finally
            Ui.Run(Sub() F.Form3.Close())
        End Try
    End Sub
End Class

''' <summary>
''' The strip cap's choice window lenta: the bottom-mesh check goes on in the main window; the
''' hand-over to the reinforcement program checks that program's mutexes.
''' </summary>
Public Class StripCapTests
    Inherits SmallWindowSteps

    <Fact>
    Public Sub TheBottomMeshCheckHandsBackToTheMainWindow()
        Ui.Run(Sub()
                   ilenta = 0
                   Ui.MainWindow.Enabled = False
                   F.lenta.Show()
                   F.lenta.Command1.PerformClick()
                   Assert.Equal(1, CInt(ilenta))
                   Assert.True(Ui.MainWindow.Enabled)
               End Sub)
    End Sub

    ' The automatic run of the report (WrIndex 30) hands over by Timer1 and closes the window;
    ' the main window's wait (ilenta) ends without the check.
    <Fact>
    Public Sub TheAutomaticRunHandsOverAndEndsTheMainWindowsWait()
        Dim concrete = Ui.Run(Function() Ui.MainWindow.Combo1.SelectedIndex)
        Try
            Dim said = Ui.Answering(Sub()
                                        Ui.MainWindow.Combo1.SelectedIndex = 5
                                        ilenta = 0 : WrIndex = 30
                                        F.lenta.Show()
                                        F.lenta.Timer1.Enabled = True
                                        Do While ilenta = 0
                                            Application.DoEvents()
                                        Loop
                                    End Sub, "No")
            Assert.Contains(said, Function(s) s.Contains("Запустить программу ?"))
            Assert.Equal({2, 32}, Ui.Run(Function() New Integer() {ilenta, WrIndex}))
            Assert.False(Ui.Run(Function() F.lenta.Visible))
        Finally
            Ui.Run(Sub()
                       WrIndex = 0
                       Ui.MainWindow.Combo1.SelectedIndex = concrete
                   End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub TheHandOverChecksTheReinforcementProgramsMutexes()
        Dim m = Ui.MainWindow
        Dim concrete = Ui.Run(Function() m.Combo1.SelectedIndex)
        Dim held As New Collections.Generic.List(Of Integer)
        Try
            Ui.Run(Sub()
                       m.Combo1.SelectedIndex = 5
                       F.lenta.Show()
                   End Sub)
            ' A strip cap along X with no rows typed has no spans: the window says so and closes.
            Dim strip = Ui.Run(Function() m.Combo14.SelectedIndex)
            Ui.Run(Sub()
                       m.Combo14.SelectedIndex = 3 : m.Text2(4).Text = ""
                   End Sub)
            Dim said = Ui.Answering(Sub() F.lenta.Command2.PerformClick())
            Assert.Contains("Не определена многопролетная схема!", Assert.Single(said))
            Ui.Run(Sub()
                       m.Combo14.SelectedIndex = strip
                       F.lenta.Show()
                   End Sub)
            ' The program isn't running: the user is asked whether to start it.
            said = Ui.Answering(Sub() F.lenta.Command2.PerformClick(), "No")
            Assert.Contains(said, Function(s) s.Contains("Запустить программу ?"))
            ' It runs, still loading (no "_ok" mutex).
            held.Add(CreateMutex(0, 1, "ZENMETRO-RJS_"))
            said = Ui.Answering(Sub() F.lenta.Command2.PerformClick())
            Assert.Contains(said, Function(s) s.Contains("Дождитесь окончания загрузки"))
            ' Loaded in its demo mode.
            Dim demo = CreateMutex(0, 1, "ZENMETRO-RJS_ok!")
            said = Ui.Answering(Sub() F.lenta.Command2.PerformClick())
            CloseHandle(demo)
            Assert.Contains(said, Function(s) s.Contains("работает в деморежиме"))
            ' Loaded: its window takes the data; here there is none (the search fails)...
            held.Add(CreateMutex(0, 1, "ZENMETRO-RJS_ok"))
            said = Ui.Answering(Sub() F.lenta.Command2.PerformClick())
            Assert.Contains(said, Function(s) s.Contains("Ошибка экспорта данных."))
            ' ...and on Astra Linux the data go by the clipboard.
            Ui.Run(Sub() m.m_astra.Checked = True)
            said = Ui.Answering(Sub() F.lenta.Command2.PerformClick())
            Assert.Contains(said, Function(s) s.Contains("экспортированы в буфер обмена"))
            Assert.Equal("2_" & Ui.Run(Function() F.lenta.Text20.Text), Ui.Run(Function() Clipboard.GetText()))
            Assert.Contains("|" & Ui.Run(Function() stempdir_) & "|", Ui.Run(Function() F.lenta.Text20.Text))
        Finally
            For Each h In held : CloseHandle(h) : Next
            Ui.Run(Sub()
                       m.m_astra.Checked = False
                       m.Combo1.SelectedIndex = concrete
                       If F.lenta.Visible Then F.lenta.Close()
                   End Sub)
        End Try
    End Sub
End Class

''' <summary>
''' Nmax_min, opened by the main window's "Н" button: the largest and smallest N of each cap; its
''' buttons choose which the current cap is checked on.
''' </summary>
Public Class NmaxMinTests
    Inherits SmallWindowSteps

    <Fact>
    Public Sub TheNButtonListsTheCapsExtremeLoadsAndTakesTheChoice()
        WithCaps(1, Sub()
                        ' Two combinations of the cap in kombi, where prisvoenie takes them from.
                        Ui.Run(Sub()
                                   F.kombi.Text1.Text = "2"
                                   Handler(F.kombi, "Text1_Validated")
                                   F.kombi.MS1.TextMatrix(1, 1) = "100"
                                   F.kombi.MS1.TextMatrix(2, 1) = "150.5"
                               End Sub)
                        Ui.Answering(Sub()
                                         ' "Н" (Command35) is hidden by its designer: no user presses it.
                                         Handler(Ui.MainWindow, "Command35_Click")
                                     End Sub, "Выполнить расчет текущего ростверка на Nmin")
                        Ui.Run(Sub()
                                   Dim r = F.Nmax_min.ResultsGrid.Rows(0)
                                   Assert.Equal({"Ф1", "150.5", "100.0", "2 / 1"}, {r.Cells(0).Value, r.Cells(1).Value, r.Cells(2).Value, r.Cells(3).Value})
                                   Assert.Equal(2, CInt(ib_nmax))
                                   F.kombi.MS1.Rows = 2
                               End Sub)
                    End Sub)
    End Sub

    ' Closed without a choice: nothing is checked.
    <Fact>
    Public Sub ClosedWithoutAChoiceNothingRuns()
        WithCaps(1, Sub()
                        Ui.Run(Sub()
                                   Dim t As New Timer With {.Interval = 100}
                                   AddHandler t.Tick, Sub()
                                                          If Not F.Nmax_min.Visible Then Exit Sub
                                                          t.Stop()
                                                          F.Nmax_min.Close()
                                                      End Sub
                                   t.Start()
                                   Dim report = Ui.MainWindow.ReportBox.Text
                                   Handler(Ui.MainWindow, "Command35_Click")
                                   Assert.Equal(-1, CInt(ib_nmax))
                                   Assert.Equal(report, Ui.MainWindow.ReportBox.Text)
                               End Sub)
                    End Sub)
    End Sub
End Class

''' <summary>
''' kust, the pile-load picture that the main window's "Сваи МАХ" draws; "Copy" puts it on the
''' clipboard, and a resize asks the main window to draw it again.
''' </summary>
Public Class PileLoadPictureTests
    Inherits SmallWindowSteps

    <Fact>
    Public Sub PilesMaxDrawsThePileLoadsIntoKustWhichCopiesThem()
        Ui.PassKeyChecks()
        WithCap(Sub()
                        Ui.Answering(Sub() Ui.Press(Ui.MainWindow.Command13))
                        Assert.True(Ui.WaitFor(Function() F.kust.Visible AndAlso F.kust.SchemePicture.Image IsNot Nothing))
                        Ui.Run(Sub()
                                   Clipboard.Clear()
                                   Ui.Press(F.kust.Label15)
                                   Assert.True(Clipboard.ContainsImage())
                               End Sub)
                        ' A resize has the main window draw the picture again at the new size.
                        Ui.Answering(Sub()
                                         F.kust.Height += 60
                                         Handler(F.kust, "kust_ResizeEnd")
                                         Dim sw = Stopwatch.StartNew()
                                         Do While Timer18Index <> 0 AndAlso sw.ElapsedMilliseconds < 20000
                                             Application.DoEvents()
                                             Threading.Thread.Sleep(10)
                                         Loop
                                     End Sub)
                        Ui.Run(Sub()
                                   Assert.Equal(0, CInt(Timer18Index))
                                   Assert.Equal(F.kust.SchemePicture.ClientRectangle.Height, F.kust.SchemePicture.Image.Height)
                                   F.kust.Close()
                               End Sub)
                    End Sub)
    End Sub

    <Fact>
    Public Sub AResizeWhileARedrawIsPendingKeepsTheOldSize()
        Ui.Run(Sub()
                   F.kust.Show()
                   Handler(F.kust, "kust_Activated")
               End Sub)
        Dim h = Ui.Run(Function() F.kust.Height)
        Try
            ' A resize asks the main window for the redraw (Timer18, 900)...
            Ui.Run(Sub()
                       F.kust.Height = h + 40
                       Handler(F.kust, "kust_ResizeEnd")
                       Assert.Equal(900, CInt(Timer18Index))
                       Assert.True(Ui.MainWindow.Timer18.Enabled)
                       Ui.MainWindow.Timer18.Enabled = False
                   End Sub)
            ' ...and another one before it is done is undone.
            Dim said = Ui.Answering(Sub()
                                        F.kust.Height = h + 80
                                        Handler(F.kust, "kust_ResizeEnd")
                                    End Sub)
            Assert.Contains(said, Function(s) s.Contains("Дождитесь завершения текущей операции"))
            Assert.Equal(h + 40, Ui.Run(Function() F.kust.Height))
        Finally
            Ui.Run(Sub()
                       Timer18Index = 0
                       F.kust.Close()
                   End Sub)
        End Try
    End Sub
End Class

''' <summary>
''' table_k, the nodes of a model with the loads for the caps: "Вставить из буфера координаты"
''' takes node, X and Y lines from the clipboard for the nodes in the table, "Поворот координат"
''' turns them clockwise about 0,0. Nothing in the program fills its table yet (the loads import
''' that does is missing), so the test gives it the node, X and Y columns.
''' </summary>
Public Class NodeTableTests
    Inherits SmallWindowSteps

    <Fact>
    Public Sub PastedCoordinatesReplaceThoseOfTheTablesNodesAndTurn()
        Try
            Ui.Run(Sub()
                       Dim g = F.table_k.NodeGrid
                       For Each c In {"Узел", "X", "Y"} : g.Columns.Add(c, c) : Next
                       g.Rows.Add("1", "0", "0") : g.Rows.Add("7", "0", "0")
                       F.table_k.MetersRadio.Checked = True
                       F.table_k.Show()
                       Clipboard.SetText("1" & vbTab & "3" & vbTab & "4" & vbCrLf & "2" & vbTab & "5" & vbTab & "5" & vbCrLf & "7" & vbTab & "1,5" & vbTab & "0")
                   End Sub)
            Dim said = Ui.Answering(Sub() F.table_k.Button1.PerformClick())
            Assert.Contains(said, Function(s) s.Contains("Общее количество узлов в буфере обмена: 3.") AndAlso s.Contains("замена координат: 2"))
            ' 90 degrees clockwise: (3, 4) goes to (4, -3), (1.5, 0) to (0, -1.5).
            said = Ui.Answering(Sub() F.table_k.Button4.PerformClick(), "Yes", "90")
            Assert.Contains(said, Function(s) s.Contains("Поворот выполнен успешно"))
            Assert.Equal({"4.0", "-3.0", "0.0", "-1.5"}, Ui.Run(Function() {F.table_k.NodeGrid(1, 0).Value, F.table_k.NodeGrid(2, 0).Value, F.table_k.NodeGrid(1, 1).Value, F.table_k.NodeGrid(2, 1).Value}.Select(Function(o) CStr(o)).ToArray()))
            ' A line without its three fields, and an exponent, are refused; the table stays.
            Ui.Run(Sub() Clipboard.SetText("1" & vbTab & "3" & vbCrLf & "7" & vbTab & "1" & vbTab & "1"))
            said = Ui.Answering(Sub() F.table_k.Button1.PerformClick())
            Assert.Contains(said, Function(s) s.Contains("Каждая строка должна содержать номер узла, координату Х и Y"))
            Ui.Run(Sub() Clipboard.SetText("1" & vbTab & "3e2" & vbTab & "4"))
            said = Ui.Answering(Sub() F.table_k.Button1.PerformClick())
            Assert.Contains(said, Function(s) s.Contains("Присутствуют недопустимые символы"))
            Assert.Equal("4.0", Ui.Run(Function() CStr(F.table_k.NodeGrid(1, 0).Value)))
        Finally
            ' Closing it shows kombi's second table (EdFlag, which nothing sets yet); kombi's own
            ' table comes back.
            Ui.Run(Sub()
                       F.table_k.Close()
                       F.kombi.MS1.Visible = True : F.kombi.MS2.Visible = False
                   End Sub)
        End Try
    End Sub
End Class

End Namespace
