Imports System.Linq
Imports System.Drawing
Imports System.Collections.Generic
Imports rennolix.Tests.MainWindowGroup
Imports rennolix.Tests.MainWindowGroup.OptionsProject
Imports rennolix.Tests.CalculationsGroup

Namespace MainWindowJobsGroup

''' <summary>
''' Job 8: the reinforcement of the cap ("Армир") and of the piles (Command45 → MainForm) goes to
''' the reinforcement module as its request file 1.rms; here the test answers as the module does
''' under Astra Linux (astra_bl → bl_tr_xxx), and keeps the request it got.
''' </summary>
Public Class ReinforcementTests
    <Fact>
    Public Sub TheCapAndThePilesAreSentToTheModuleWithTheirOwnValues()
        Ui.PassKeyChecks()
        WithProject(Sub()
                        Dim module_ As Windows.Forms.Timer = Nothing
                        Dim requests As New List(Of String())
                        Dim keep = Ui.Run(Function() New Object() {Field(Of Object)("_blState"), M.m_astra.Checked, M.Text1(2).Text})
                        Try
                            ' The module started at load is ended as at the program's close (astra_bl_end):
                            ' the test answers in its place.
                            Ui.Run(Sub() IO.File.WriteAllText(stempdir_ & "astra_bl_end", "end"))
                            Threading.Thread.Sleep(1000)
                            Ui.Run(Sub() IO.File.Delete(stempdir_ & "astra_bl_end"))
                            ' Without the diameter of the pedestal's ties the code's own message.
                            Ui.Run(Sub() M.Combo4.SelectedIndex = -1)
                            Dim said = Ui.Answering(Sub() Ui.Press(M.Command26))
                            Assert.Contains(said, Function(s) s.Contains("Задайте диаметр хомутов в подколоннике"))
                            Ui.Run(Sub()
                                       M.Combo4.SelectedIndex = 2 : M.Text1(2).Text = "150"
                                       ' The module loaded, with its buttons as its load leaves them (Form1.13).
                                       SetField("_blState", CShort(1)) : F.MainForm.Command26.Enabled = True
                                       M.m_astra.Checked = True
                                       module_ = New Windows.Forms.Timer With {.Interval = 100}
                                       AddHandler module_.Tick, Sub()
                                                                    If IO.File.Exists(stempdir_ & "astra_bl") Then
                                                                        IO.File.Delete(stempdir_ & "astra_bl")
                                                                        requests.Add(IO.File.ReadAllLines(stempdir_ & "1.rms"))
                                                                        IO.File.WriteAllText(stempdir_ & "bl_tr_xxx", "ok")
                                                                    End If
                                                                End Sub
                                       module_.Start()
                                   End Sub)
                            said = Ui.Answering(Sub() Ui.Press(M.Command26))
                            Assert.Empty(said)
                            Assert.NotEmpty(requests)
                            ' The slab's bar step closes the request; the tie diameter is in it.
                            Assert.Equal("""150""", requests.Last().Last())
                            Dim ties = Ui.Run(Function() M.Combo4.Text)
                            Assert.Contains("""" & ties & """", requests.Last())
                            ' The piles: MainForm opens from the main window and sends its own values.
                            requests.Clear()
                            Ui.Answering(Sub() Ui.Press(M.Command45))
                            Assert.True(Ui.Run(Function() F.MainForm.Visible))
                            Ui.Run(Sub() F.MainForm.Combo4.SelectedIndex = F.MainForm.Combo4.Items.Count - 1)
                            said = Ui.Answering(Sub() Ui.Press(F.MainForm.Command26))
                            Assert.Empty(said)
                            Assert.NotEmpty(requests)
                            Assert.Contains("""" & Ui.Run(Function() F.MainForm.Combo4.Text) & """", requests.Last())
                            Assert.Empty(Ui.Errors)
                        Finally
                            Ui.Run(Sub()
                                       If module_ IsNot Nothing Then module_.Stop()
                                       SetField("_blState", keep(0)) : F.MainForm.Command26.Enabled = CShort(keep(0)) = 1 : M.m_astra.Checked = CBool(keep(1)) : M.Text1(2).Text = CStr(keep(2))
                                       If F.MainForm.Visible Then F.MainForm.Close()
                                   End Sub)
                        End Try
                    End Sub)
    End Sub
End Class

''' <summary>
''' Job 8: the module's answer 1.rmo is read by Timer1 once more after a read that failed (a
''' partly written file, a detailed report that is missing) and after a message that Timer1's
''' next ticks waited behind; a module that fails to start leaves its buttons off.
''' </summary>
Public Class ReinforcementAnswerTests
    <Fact>
    Public Sub TheAnswerIsReadAgainAfterAFailedReadAndKeepsItsMenuAfterAMessage()
        OnAstra(Sub()
                    Dim keep = Ui.Run(Function() New Object() {M.Combo4.SelectedIndex, M.Text2(45).Text, M.Text2(46).Text})
                    Ties()
                    ' The module started at load, unless another test ended it.
                    If ModuleProcesses("balka.exe").Count = 0 Then Process.Start(Ui.Run(Function() sdir_) & "balka.exe", "rennolix|" & stempdir_)
                    Dim tick = Sub() Handler(M, "Timer1_Tick", M.Timer1, EventArgs.Empty)
                    Dim area = Function() Ui.Run(Function() M.Text10.Text)
                    Ui.Answering(Sub() Ui.Press(M.Command26))
                    Assert.StartsWith("As = ", area())
                    Dim rmo = stempdir_ & "1.rmo", answer = IO.File.ReadAllBytes(rmo)
                    Try
                        ' The module has written half of its answer, then all of it.
                        IO.File.WriteAllBytes(rmo, answer.Take(answer.Length \ 2).ToArray())
                        Ui.Run(Sub()
                                   M.Text10.Text = ""
                                   tick()
                               End Sub)
                        IO.File.WriteAllBytes(rmo, answer)
                        Assert.Empty(Ui.Answering(tick))
                        Assert.StartsWith("As = ", area())
                        ' The detailed report that the module did not write.
                        IO.File.Delete(stempdir_ & "sysrostv.rrr")
                        Dim said = Ui.Answering(Sub()
                                                    M.Check1.Checked = True
                                                    tick()
                                                    M.Check1.Checked = False
                                                    M.Text10.Text = ""
                                                End Sub)
                        Assert.Contains(said, Function(s) s.Contains("Не могу загрузить расчет ростверка"))
                        Assert.Empty(Ui.Answering(tick))
                        Assert.StartsWith("As = ", area())
                        ' An answer whose records allow the pedestal's NDM reports, with an
                        ' unsatisfactory slab: Timer1 ticks again while its question is open (as
                        ' Windows delivers a tick in a message box's loop; Mono's timer waits).
                        IO.File.WriteAllText(rmo, IO.File.ReadAllText(rmo, System.Text.Encoding.Default).Replace("#false#", "#true#"), System.Text.Encoding.Default)
                        Ui.Run(Sub()
                                   M.ReportBox.BackColor = Color.Red : SetField("irogol", CShort(0))
                                   M.Timer1.Enabled = True
                               End Sub)
                        Assert.True(Ui.WaitFor(Function() Application.OpenForms.Cast(Of Form)().Any(Function(f) f.Modal)))
                        Ui.Run(tick)
                        Ui.Run(Sub()
                                   Dim q As New Queue(Of Control)(Application.OpenForms.Cast(Of Form)().Last(Function(f) f.Modal).Controls.Cast(Of Control)())
                                   Do While q.Count > 0
                                       Dim c = q.Dequeue()
                                       If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = "No" Then DirectCast(c, Button).PerformClick() : Exit Do
                                       For Each k As Control In c.Controls : q.Enqueue(k) : Next
                                   Loop
                               End Sub)
                        Assert.True(Ui.WaitFor(Function() Not M.Timer1.Enabled))
                        Assert.True(Ui.Run(Function() F.Form3.PedestalNdmItem.Enabled AndAlso F.Form3.PedestalNdmNminItem.Enabled))
                        Assert.Empty(Ui.Errors)
                    Finally
                        Ui.Run(Sub()
                                   M.Timer1.Enabled = False : M.Check1.Checked = False
                                   M.ReportBox.BackColor = Color.White
                                   M.Combo4.SelectedIndex = CInt(keep(0)) : M.Text2(45).Text = CStr(keep(1)) : M.Text2(46).Text = CStr(keep(2))
                               End Sub)
                    End Try
                End Sub)
    End Sub

    <Fact>
    Public Sub AModuleThatFailsToStartLeavesItsButtonsOff()
        WithProject(Sub()
                        Dim keep = Ui.Run(Function() New Object() {sdir_, Field(Of Object)("_osState"), Field(Of Object)("_blState"), M.erfeh1.Enabled, M.m_astra.Checked})
                        Try
                            Ui.Run(Sub()
                                       M.m_astra.Checked = False
                                       sdir_ = IO.Path.Combine(IO.Path.GetTempPath(), "no-such-folder") & IO.Path.DirectorySeparatorChar
                                   End Sub)
                            Dim said = Ui.Answering(Sub() Ui.Press(M.FdMenuItem), "Yes")
                            Assert.Contains(said, Function(s) s.Contains("Не удалось подключить модуль расчета армирования!"))
                            Assert.False(Ui.Run(Function() M.Command26.Enabled OrElse F.MainForm.Command26.Enabled))
                        Finally
                            Ui.Run(Sub()
                                       sdir_ = CStr(keep(0)) : SetField("_osState", keep(1)) : SetField("_blState", keep(2))
                                       M.erfeh1.Enabled = CBool(keep(3)) : M.m_astra.Checked = CBool(keep(4))
                                       M.Command26.Enabled = True : F.MainForm.Command26.Enabled = True
                                   End Sub)
                        End Try
                    End Sub)
    End Sub
End Class

''' <summary>
''' Job 4: the pedestal's height fitting (Label30) switches the indirect reinforcement off while it
''' runs and gives its tick back on each way out.
''' </summary>
Public Class PedestalFittingTests
    <Fact>
    Public Sub TheIndirectReinforcementKeepsItsTickWhenTheFittingDoesNotStart()
        WithProject(Sub()
                        Dim keep = Ui.Run(Function() M.IndirectReinforcementItem.Checked)
                        Try
                            Ui.Run(Sub() M.IndirectReinforcementItem.Checked = True)
                            ' The step prompt cancelled.
                            Ui.Answering(Sub() Ui.Press(M.Label30), "Cancel")
                            Assert.True(Ui.Run(Function() M.IndirectReinforcementItem.Checked))
                            ' The cap's height not given.
                            Dim said = Ui.Answering(Sub()
                                                        M.Text2(10).Text = ""
                                                        Ui.Press(M.Label30)
                                                    End Sub)
                            Assert.Contains(said, Function(s) s.Contains("Не задана высота ростверка"))
                            Assert.True(Ui.Run(Function() M.IndirectReinforcementItem.Checked))
                        Finally
                            Ui.Run(Sub() M.IndirectReinforcementItem.Checked = keep)
                        End Try
                    End Sub)
    End Sub
End Class

''' <summary>
''' Job 6: "Куст" checks the cluster of the cap with the project's loads, "Проверить плиту" the slab
''' by material, and the editor shows the slab's report in Form3.
''' </summary>
Public Class ClusterCheckTests
    <Fact>
    Public Sub TheClusterAndTheSlabAreCheckedWithTheProjectsLoads()
        OnAstra(Sub()
                    Assert.Empty(Ui.Answering(Sub() Ui.Press(M.Command1)))
                    Dim help = Ui.Run(Function() M.HelpText.Text)
                    Assert.Contains("Количество свай -  4", help)
                    Assert.Contains("Yn*Nmax на крайнюю сваю (с учетом Psv*1.1) : 37.152т", help)
                    Assert.Equal(Color.White, Ui.Run(Function() M.HelpText.BackColor))
                    Assert.Empty(Ui.Answering(Sub() Ui.Press(M.Command37)))
                    Dim report = Ui.Run(Function() M.ReportBox.Text)
                    Assert.Contains("Коэфф. использования = 0.603", report)
                    Ui.Run(Sub() Ui.Press(M._Command48_2))
                    Assert.True(Ui.Run(Function() F.Form3.Visible AndAlso F.Form3.RichTextBox1.Text = report))
                    ' A pile load above the tested R = 30 t is marked red with its message.
                    Ui.Run(Sub()
                               F.Form3.Close()
                               sros(1, 155) = "110001" : M.Text2(13).Text = "30/10/20/5"
                           End Sub)
                    Ui.Answering(Sub() Ui.Press(M.Command1))
                    Assert.Equal(Color.Red, Ui.Run(Function() M.HelpText.BackColor))
                    Assert.Contains("Превышена допустимая нагрузка на сваю по R !", Ui.Run(Function() M.HelpText.Text))
                End Sub)
    End Sub

    <Fact>
    Public Sub KustChecksTheMinimumSetWithTheCapsOwnR()
        OnAstra(Sub()
                    ' Tests give Fd (R = Fd / 1.2): at 1 t the cluster fails, then at the cap's 60 t it passes.
                    Ui.Answering(Sub() Ui.Press(M.Button3), "110001")
                    Ui.Run(Sub() M.Text2(13).Text = "1/10/20/5")
                    Ui.Answering(Sub() Ui.Press(M.Command1))
                    Assert.Equal(Color.Red, Ui.Run(Function() M.HelpText.BackColor))
                    Ui.Run(Sub() M.Text2(13).Text = "60/10/20/5")
                    Assert.Empty(Ui.Answering(Sub() Ui.Press(M.Command1)))
                    Assert.Equal(Color.White, Ui.Run(Function() M.HelpText.BackColor))
                    Assert.Contains("испытаний статической нагрузкой Fd = 60.0т", Ui.Run(Function() M.HelpText.Text))
                End Sub)
    End Sub

    ''' <summary>
    ''' The tested M (3 t*m, Yc,g 1.2) against two piles in one row, whose heads take My: 8 t*m is over
    ''' it, then 1 t*m, the next load, is checked with its own moment.
    ''' </summary>
    <Fact>
    Public Sub KustChecksEachLoadWithItsOwnPileMoment()
        OnAstra(Sub()
                    NewCapWithLoads("100|0|8|0|0", "100|0|1|0|0")
                    Ui.Answering(Sub() Ui.Press(M.Button3), "110101")
                    Ui.Run(Sub()
                               M.Text2(0).Text = "2" : M.Text2(4).Text = "1" : M.Text2(13).Text = "200/10/200/3"
                           End Sub)
                    Dim kust = Function(c As Integer)
                                   Ui.Run(Sub() M.Combo10.SelectedIndex = c)
                                   Ui.Answering(Sub() Ui.Press(M.Command1))
                                   Return Ui.Run(Function() M.HelpText.Text)
                               End Function
                    Assert.Contains("Превышена заданная предельно допустимая нагрузка M !", kust(1))
                    Assert.DoesNotContain("нагрузка M !", kust(2))
                End Sub)
    End Sub

    ''' <summary>
    ''' With the capacity by soil and the negative friction to the depth of settlement (argreg2),
    ''' piles on rock take their length as that depth; its pass of the capacity turns fi's sign
    ''' (erffef), and the user's choice, ererea, comes back after it.
    ''' </summary>
    <Fact>
    Public Sub TheFrictionDepthPassGivesBackTheUsersSignOfFi()
        OnAstra(Sub()
                    Dim p = Ui.Run(Function() F.PileCapacityForm)
                    Dim keep = Ui.Run(Function() {p.FlagThreeMenuItem.Checked, p.argreg2.Checked, p.ererea.Checked, p.erffef.Checked, p.ererea2.Checked})
                    Try
                        Ui.Run(Sub()
                                   p.Check9.Checked = True : M.Combo11.SelectedIndex = 7
                                   p.FlagThreeMenuItem.Checked = True : p.argreg2.Checked = True
                                   p.ererea_Click(p.ererea, EventArgs.Empty)
                                   F.BoreholeForm.SoilGrid.TextMatrix(2, 9) = "8"
                               End Sub)
                        Ui.Answering(Sub() Ui.Press(M.Command1))
                        Assert.True(Ui.Run(Function() p.ererea.Checked))
                        Assert.False(Ui.Run(Function() p.erffef.Checked))
                    Finally
                        Ui.Run(Sub()
                                   p.FlagThreeMenuItem.Checked = keep(0) : p.argreg2.Checked = keep(1)
                                   p.ererea.Checked = keep(2) : p.erffef.Checked = keep(3) : p.ererea2.Checked = keep(4)
                                   F.BoreholeForm.SoilGrid.TextMatrix(2, 9) = "2"
                               End Sub)
                    End Try
                End Sub)
    End Sub

    <Fact>
    Public Sub ANewCapHasNoTestsSoKustAsksForTheCapacity()
        Ui.PassKeyChecks()
        WithProject(Sub()
                        Try
                            Ui.Answering(Sub() Ui.Press(M.Command33), "Ф3")
                            Dim said = Ui.Answering(Sub() Ui.Press(M.Command1))
                            Assert.Contains(said, Function(s) s.Contains("Отключен расчет несущей способности по грунту на прижим"))
                        Finally
                            ClearCap3()
                        End Try
                    End Sub)
    End Sub
End Class

''' <summary>
''' Job 5: the pile-group selection finds the smallest regular group whose piles carry the loads
''' within the tested R, for the cap, over all loads and for every cap.
''' </summary>
Public Class GroupSelectionTests
    <Fact>
    Public Sub TheSmallestGroupWithinRIsChosenAndNoneIsMetByTheMessage()
        Ui.PassKeyChecks()
        WithProject(Sub()
                        Try
                            Dim fields = Function() Ui.Run(Function() {M.Text2(0).Text, M.Text2(4).Text, M.Text2(6).Text, M.Text2(5).Text})
                            ' The groups tried past the demo's 1.5 m start Timer3, whose notice may come after the
                            ' selection's message; it is answered with the selection.
                            Dim pressed = Function(b As Button) Ui.Answering(Sub()
                                                                                 Ui.Press(b)
                                                                                 Do While M.Timer3.Enabled : Application.DoEvents() : Loop
                                                                             End Sub)
                            Ui.Run(Sub()
                                       sros(1, 155) = "110001" : sros(2, 155) = "110001"
                                       M.Text2(13).Text = "60/10/20/5"
                                       M.Text2(0).Text = "9" : M.Text2(4).Text = "3"
                                   End Sub)
                            Dim said = pressed(M.Command3)
                            Assert.Contains(said, Function(s) s.Contains("Подобран куст: 4 свай в 2 ряд(а), ростверк 1.5 x 1.5 м."))
                            Assert.Equal({"4", "2", "1.5", "1.5"}, fields())
                            ' Over all loads the same group.
                            Ui.Run(Sub() M.Text2(0).Text = "9")
                            said = pressed(M.Command47)
                            Assert.Contains(said, Function(s) s.Contains("Подобран куст: 4 свай"))
                            ' With R = 30 t no group fits the demo's 1.5 m: the message and the fields as they were.
                            Ui.Run(Sub() M.Text2(13).Text = "30/10/20/5")
                            said = pressed(M.Command3)
                            Assert.Contains(said, Function(s) s.Contains("Куст в заданных пределах подбора не найден."))
                            Assert.Equal({"4", "2", "1.5", "1.5"}, fields())
                            ' Every cap (here the one): the cap without a group is named.
                            Ui.Run(Sub()
                                       Ms1ChangeIndex = 1 : M.PileGrid.Rows = 2 : Ms1ChangeIndex = 0
                                   End Sub)
                            ' "Подбор всех кустов" and "Расчет всех марок" are hidden by their designer: no user presses them.
                            said = Ui.Answering(Sub() Handler(M, "Command46_Click", M._Command46_1, EventArgs.Empty))
                            Assert.Contains(said, Function(s) s.Contains("Не подобран куст для ростверков: Ф1"))
                            ' "Расчет всех марок" of the same button array is not the selection.
                            Assert.Empty(Ui.Answering(Sub() Handler(M, "Command46_Click", M._Command46_0, EventArgs.Empty)))
                        Finally
                            Ui.Run(Sub()
                                       sros(1, 155) = "" : sros(2, 155) = ""
                                   End Sub)
                        End Try
                    End Sub)
    End Sub
End Class

''' <summary>
''' Job 14: the full report lists the caps in word_form, saves the project for the report program
''' under its "$" name, and Timer19 runs the steps the report program asks for (7: the project
''' opened back).
''' </summary>
Public Class FullReportTests
    <Fact>
    Public Sub TheReportSavesTheProjectListsTheCapsAndOpensItBack()
        WithProject(Sub() InFolder("jobs_word", Sub(dir)
                        Try
                            Ui.Run(Sub()
                                       M.WordMenu.Enabled = False
                                       Ui.Press(M.file_)
                                   End Sub)
                            Assert.True(Ui.Run(Function() M.WordMenu.Enabled))
                            Ui.Run(Sub() SetField("_pendingFilter", IO.Path.Combine(dir, "w.sva")))
                            Ui.Answering(Sub() Ui.Press(M.WordMenu))
                            Assert.True(Ui.Run(Function() F.word_form.Visible AndAlso Not M.Enabled))
                            Assert.Equal({"Ф1", "Ф2"}, Ui.Run(Function() F.word_form.chlist1.Items.Cast(Of Object).Select(Function(o) CStr(o)).ToArray()))
                            Assert.True(IO.File.Exists(IO.Path.Combine(dir, "w.sva$")))
                            ' Step 7: the project saved for the report is opened back.
                            Ui.Run(Sub()
                                       M.Text2(6).Text = "1.2"
                                       WrIndex = 7 : M.Timer19.Enabled = True
                                   End Sub)
                            Assert.True(Ui.WaitFor(Function() WrIndex = 8))
                            Assert.Equal("1.5", Ui.Run(Function() M.Text2(6).Text))
                            Ui.Run(Sub() F.word_form.Close())
                            Assert.True(Ui.Run(Function() M.Enabled AndAlso Not F.word_form.Visible))
                        Finally
                            Ui.Run(Sub()
                                       WrIndex = 0
                                       M.Enabled = True
                                   End Sub)
                        End Try
                    End Sub))
    End Sub
End Class

''' <summary>
''' Job 4: the pile type (svkv/svkr) sets which spacing rule the cluster check applies: bored
''' piles 1 m clear, driven piles 3d, which end-bearing piles may drop with "1.5d" (rfefwe).
''' </summary>
Public Class PileTypeTests
    <Fact>
    Public Sub TheBoredAndDrivenPilesAreCheckedByTheirOwnSpacing()
        Ui.PassKeyChecks()
        WithProject(Sub()
                        Dim keep = Ui.Run(Function() New Object() {Module1.isvsto, M.Command40.Text, F.Form44.Command40.Text})
                        Dim help = Function() Ui.Run(Function() M.HelpText.Text)
                        Try
                            Ui.Run(Sub() Ui.Press(M.BoredPileItem))
                            Assert.True(Ui.Run(Function() M.BoredPileItem.Checked AndAlso Not M.DrivenPileItem.Checked))
                            Ui.Answering(Sub() Ui.Press(M.Command1))
                            Assert.Contains("Расстояние между сваями в свету меньше 1м ! = 0.600", help())
                            Assert.Equal(Color.Red, Ui.Run(Function() M.HelpText.BackColor))
                            ' Driven end-bearing piles of 0.4 m at 0.9 m: under 3d, unless 1.5d is allowed.
                            Ui.Run(Sub()
                                       Ui.Press(M.DrivenPileItem)
                                       Ui.Press(M.Command40) : Ui.Press(M.Command40)
                                       M.Text2(3).Text = "0.4"
                                   End Sub)
                            Assert.True(Ui.Run(Function() M.DrivenPileItem.Checked AndAlso Not M.BoredPileItem.Checked AndAlso Module1.isvsto = 1))
                            Ui.Answering(Sub() Ui.Press(M.Command1))
                            Assert.Contains("Расстояние между осями свай меньше 3d ! = 0.900", help())
                            Ui.Run(Sub() Ui.Press(M.rfefwe))
                            Assert.True(Ui.Run(Function() M.rfefwe.Checked))
                            Ui.Answering(Sub() Ui.Press(M.Command1))
                            Assert.DoesNotContain("меньше", help())
                            Assert.Contains("Yn*Nmax на крайнюю сваю", help())
                            Assert.Empty(Ui.Errors)
                        Finally
                            Ui.Run(Sub()
                                       M.DrivenPileItem.Checked = True : M.BoredPileItem.Checked = False : M.rfefwe.Checked = False
                                       Module1.isvsto = CShort(keep(0)) : M.Command40.Text = CStr(keep(1)) : F.Form44.Command40.Text = CStr(keep(2))
                                       M.HelpText.BackColor = Color.White
                                   End Sub)
                        End Try
                    End Sub)
    End Sub
End Class

''' <summary>
''' Job 4: the order of the piles (sh): the staggered order lays out full odd rows and shorter
''' even rows; it needs an odd number of rows and is refused for strip caps and walls.
''' </summary>
Public Class PileOrderTests
    <Fact>
    Public Sub TheStaggeredOrderLaysOutOddRowsAndIsRefusedForStripsAndWalls()
        Ui.PassKeyChecks()
        WithProject(Sub()
                        Dim order = Function() Ui.Run(Function() {M.ArrangementMenuItems(0).Checked, M.ArrangementMenuItems(1).Checked})
                        Dim astra = Ui.Run(Function() M.m_astra.Checked)
                        Try
                            ' The settlement module started at load answers through the work folder.
                            Ui.Run(Sub()
                                       M.m_astra.Checked = True
                                       M.Text2(0).Text = "5" : M.Text2(4).Text = "3"
                                       Ui.Press(M.ShowSecondMenuItem)
                                   End Sub)
                            Assert.Equal({False, True}, order())
                            Assert.Empty(Ui.Answering(Sub() Ui.Press(M.Command1)))
                            Dim help = Ui.Run(Function() M.HelpText.Text)
                            Assert.Contains("Количество свай -  5", help)
                            Assert.Contains("MIN расстояние между осями свай: 0.636", help)
                            Ui.Run(Sub() M.Text2(4).Text = "2")
                            Assert.Contains(Ui.Answering(Sub() Ui.Press(M.Command1)), Function(s) s.Contains("При шахматной раскладке количество рядов должно быть нечетным !"))
                            ' A strip cap and a wall go back to the ordinary order with their messages.
                            Dim said = Ui.Answering(Sub()
                                                        M.Combo14.SelectedIndex = 3
                                                        Ui.Press(M.ShowSecondMenuItem)
                                                    End Sub)
                            Assert.Contains(said, Function(s) s.Contains("Для ленточного ростверка шахматная раскладка не предусмотрена."))
                            Assert.Equal({True, False}, order())
                            said = Ui.Answering(Sub()
                                                    M.Combo14.SelectedIndex = 1
                                                    Ui.Press(M.ShowSecondMenuItem)
                                                End Sub)
                            Assert.Contains(said, Function(s) s.Contains("Для подпорной стены шахматная раскладка не предусмотрена."))
                            Assert.Equal({True, False}, order())
                            ' Both orders in the group selection: the item switches on its own.
                            Ui.Run(Sub() Ui.Press(M.ShowFourthMenuItem))
                            Assert.False(Ui.Run(Function() M.ShowFourthMenuItem.Checked))
                            Ui.Run(Sub() Ui.Press(M.ShowFourthMenuItem))
                            Assert.True(Ui.Run(Function() M.ShowFourthMenuItem.Checked))
                            Assert.Empty(Ui.Errors)
                        Finally
                            Ui.Run(Sub()
                                       M.ShowFirstMenuItem.Checked = True : M.ShowSecondMenuItem.Checked = False : M.ShowFourthMenuItem.Checked = True
                                       M.HelpText.BackColor = Color.White : M.m_astra.Checked = astra
                                   End Sub)
                        End Try
                    End Sub)
    End Sub
End Class

''' <summary>
''' Job 4: the ratio of the cap's sides (pro) is one choice of four, and the reinforcement run
''' checks the cap against it before anything else of the cap.
''' </summary>
Public Class AspectRatioTests
    <Fact>
    Public Sub TheCapsSidesAreCheckedByTheRatioChosen()
        WithProject(Sub()
                        Dim keep = Ui.Run(Function() M.Combo4.SelectedIndex)
                        Dim chosen = Function() Ui.Run(Function() {M.MenuItems(0).Checked, M.MenuItems(1).Checked, M.MenuItems(2).Checked, M.MenuItems(3).Checked})
                        Try
                            ' A cap of 1.5 x 1.2 m (ratio 1.25), the pedestal's ties left out to stop the run after the checks.
                            Dim said = Ui.Answering(Sub()
                                                        M.Text2(5).Text = "1.2" : M.Combo4.SelectedIndex = -1
                                                        Ui.Press(M.ProfileSecondMenuItem)
                                                        Ui.Press(M.Command26)
                                                    End Sub)
                            Assert.Equal({False, True, False, False}, chosen())
                            Assert.Contains(said, Function(s) s.Contains("Измените значение отношения сторон"))
                            Assert.DoesNotContain(said, Function(s) s.Contains("хомутов"))
                            said = Ui.Answering(Sub()
                                                    Ui.Press(M.ProfileThirdMenuItem)
                                                    Ui.Press(M.Command26)
                                                End Sub)
                            Assert.Equal({False, False, True, False}, chosen())
                            Assert.DoesNotContain(said, Function(s) s.Contains("Измените значение отношения сторон"))
                            Assert.Contains(said, Function(s) s.Contains("Задайте диаметр хомутов в подколоннике"))
                            Assert.Empty(Ui.Errors)
                        Finally
                            Ui.Run(Sub()
                                       M.ProfileFourthMenuItem.PerformClick()
                                       M.Combo4.SelectedIndex = keep
                                   End Sub)
                        End Try
                    End Sub)
    End Sub
End Class

''' <summary>
''' Job 4: the scheme (Picture1) opens the table of pile coordinates with its buttons and puts
''' the piles that stand out of the cap back onto its edge; a right click on the table shifts a
''' row or column, which the demo mode only announces (Timer3); an excluded pile is named.
''' </summary>
Public Class CoordinateTableTests
    <Fact>
    Public Sub TheTableOpensCorrectsPilesOutsideTheCapAndClosesAgain()
        WithProject(Sub()
                        Dim right = New AxMSFlexGridLib.DMSFlexGridEvents_MouseDownEvent(2, 0, 0, 0)
                        Try
                            ' A strip cap has no table.
                            Dim said = Ui.Answering(Sub()
                                                        M.Combo14.SelectedIndex = 3
                                                        Ui.Press(M.Picture1)
                                                    End Sub)
                            Assert.Contains(said, Function(s) s.Contains("Для ленточного ростверка работа с координатами свай не предусмотрена."))
                            Assert.False(Ui.Run(Function() M.Grid1.Visible))
                            ' Four piles, the second at X = 0.9 beyond the cap's 1.5 m: it goes to 0.75 - 0.15.
                            Ui.Run(Sub()
                                       M.Combo14.SelectedIndex = 0
                                       M.Grid1.Rows = 5 : M.Grid1.Cols = 3
                                       Dim xy = {"-0.45", "-0.45", "0.9", "-0.45", "-0.45", "0.45", "0.45", "0.45"}
                                       For r = 1 To 4
                                           M.Grid1.TextMatrix(r, 0) = xy(2 * r - 2) : M.Grid1.TextMatrix(r, 1) = xy(2 * r - 1) : M.Grid1.TextMatrix(r, 2) = CStr(r)
                                       Next
                                   End Sub)
                            said = Ui.Answering(Sub() Ui.Press(M.Picture1))
                            Assert.Contains(said, Function(s) s.Contains("Сваи  2 с заданными координатами в таблице вышли за пределы подошвы ростверка по Х!"))
                            Assert.Equal({"0.6", "-0.45"}, Ui.Run(Function() {M.Grid1.TextMatrix(2, 0), M.Grid1.TextMatrix(2, 1)}))
                            Assert.True(Ui.Run(Function() M.Grid1.Visible AndAlso M.Command6.Visible AndAlso M.Command38.Visible AndAlso Not M.Command37.Visible))
                            ' Right click: an excluded pile is named; on a pile the demo mode announces itself and nothing moves; a left click does nothing.
                            said = Ui.Answering(Sub()
                                                    M.Grid1.Row = 3 : M.Grid1.Col = 0 : M.Grid1.Text = "-"
                                                    Handler(M, "Grid1_MouseDownEvent", M.Grid1, right)
                                                End Sub)
                            Assert.Contains(said, Function(s) s.Contains("Свая исключена из набора !"))
                            Ui.Run(Sub()
                                       M.Timer3.Enabled = False
                                       M.Grid1.Row = 4 : M.Grid1.Col = 0
                                       Handler(M, "Grid1_MouseDownEvent", M.Grid1, New AxMSFlexGridLib.DMSFlexGridEvents_MouseDownEvent(1, 0, 0, 0))
                                   End Sub)
                            Assert.False(Ui.Run(Function() M.Timer3.Enabled))
                            said = Ui.Answering(Sub()
                                                    Handler(M, "Grid1_MouseDownEvent", M.Grid1, right)
                                                    Threading.Thread.Sleep(20) : Application.DoEvents()
                                                End Sub)
                            Assert.Contains(said, Function(s) s.Contains("Вы работаете с демонстрационной версией программы !"))
                            Assert.True(Ui.Run(Function() Not M.Timer3.Enabled AndAlso M.Grid1.TextMatrix(4, 0) = "0.45"))
                            ' A second click closes the table and gives the regular buttons back.
                            Assert.Empty(Ui.Answering(Sub() Ui.Press(M.Picture1)))
                            Assert.True(Ui.Run(Function() Not M.Grid1.Visible AndAlso Not M.Command6.Visible AndAlso M.Command37.Visible AndAlso M.Option1(0).Checked))
                            Assert.Empty(Ui.Errors)
                        Finally
                            Ui.Run(Sub()
                                       If M.Grid1.Visible Then Handler(M, "Picture1_Click")
                                       M.Grid1.Rows = 2 : M.Grid1.Cols = 2
                                       M.Combo14.SelectedIndex = 0
                                   End Sub)
                        End Try
                    End Sub)
    End Sub
End Class

End Namespace
