Imports System.Linq
Imports System.Drawing
Imports System.Collections.Generic
Imports rennolix.Tests.MainWindowGroup
Imports rennolix.Tests.MainWindowGroup.OptionsProject

Namespace MainWindowJobsGroup

''' <summary>
''' Job 8: the reinforcement of the cap ("Армир") and of the piles (Command45 → MainForm) goes to
''' the reinforcement module as its request file 1.rms; here the test answers as the module does
''' under Astra Linux (astra_bl → bl_tr_xxx), and keeps the request it got.
''' </summary>
Public Class ReinforcementTests
    <Fact>
    Public Sub TheCapAndThePilesAreSentToTheModuleWithTheirOwnValues()
        WithProject(Sub()
                        Dim module_ As Windows.Forms.Timer = Nothing
                        Dim requests As New List(Of String())
                        Dim keep = Ui.Run(Function() New Object() {Field(Of Object)("_blState"), M.m_astra.Checked, M.Text1(2).Text})
                        Try
                            ' Without the diameter of the pedestal's ties the code's own message.
                            Ui.Run(Sub() M.Combo4.SelectedIndex = -1)
                            Dim said = Ui.Answering(Sub() Handler(M, "Command26_Click"))
                            Assert.Contains(said, Function(s) s.Contains("Задайте диаметр хомутов в подколоннике"))
                            Ui.Run(Sub()
                                       M.Combo4.SelectedIndex = 2 : M.Text1(2).Text = "150"
                                       SetField("_blState", CShort(1))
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
                            said = Ui.Answering(Sub() Handler(M, "Command26_Click"))
                            Assert.Empty(said)
                            Assert.NotEmpty(requests)
                            ' The slab's bar step closes the request; the tie diameter is in it.
                            Assert.Equal("""150""", requests.Last().Last())
                            Dim ties = Ui.Run(Function() M.Combo4.Text)
                            Assert.Contains("""" & ties & """", requests.Last())
                            ' The piles: MainForm opens from the main window and sends its own values.
                            requests.Clear()
                            Ui.Answering(Sub() Handler(M, "Command45_Click"))
                            Assert.True(Ui.Run(Function() F.MainForm.Visible))
                            Ui.Run(Sub() F.MainForm.Combo4.SelectedIndex = F.MainForm.Combo4.Items.Count - 1)
                            said = Ui.Answering(Sub() Handler(F.MainForm, "Command26_Click"))
                            Assert.Empty(said)
                            Assert.NotEmpty(requests)
                            Assert.Contains("""" & Ui.Run(Function() F.MainForm.Combo4.Text) & """", requests.Last())
                            Assert.Empty(Ui.Errors)
                        Finally
                            Ui.Run(Sub()
                                       If module_ IsNot Nothing Then module_.Stop()
                                       SetField("_blState", keep(0)) : M.m_astra.Checked = CBool(keep(1)) : M.Text1(2).Text = CStr(keep(2))
                                       If F.MainForm.Visible Then F.MainForm.Close()
                                   End Sub)
                        End Try
                    End Sub)
    End Sub
End Class

''' <summary>
''' Job 6: "Куст" checks the cluster of the cap with the project's loads, "Проверить плиту" the slab
''' by material, and the editor shows the slab's report in Form3. (With "Отчет" on, the report
''' pastes its pictures by WM_PASTE, which hangs under Mono, so it is left off here.)
''' </summary>
Public Class ClusterCheckTests
    <Fact>
    Public Sub TheClusterAndTheSlabAreCheckedWithTheProjectsLoads()
        WithProject(Sub()
                        Try
                            Assert.Empty(Ui.Answering(Sub() Handler(M, "Command1_Click")))
                            Dim help = Ui.Run(Function() M.HelpText.Text)
                            Assert.Contains("Количество свай -  4", help)
                            Assert.Contains("Yn*Nmax на крайнюю сваю (с учетом Psv*1.1) : 37.152т", help)
                            Assert.Equal(Color.White, Ui.Run(Function() M.HelpText.BackColor))
                            Assert.Empty(Ui.Answering(Sub() Handler(M, "Command37_Click")))
                            Dim report = Ui.Run(Function() M.ReportBox.Text)
                            Assert.Contains("Коэфф. использования = 0.603", report)
                            Ui.Run(Sub() Handler(M, "Command48_Click", M._Command48_2, EventArgs.Empty))
                            Assert.True(Ui.Run(Function() F.Form3.Visible AndAlso F.Form3.RichTextBox1.Text = report))
                            ' A pile load above the tested R = 30 t is marked red with its message.
                            Ui.Run(Sub()
                                       F.Form3.Close()
                                       sros(1, 155) = "110001" : M.Text2(13).Text = "30/10/20/5"
                                   End Sub)
                            Ui.Answering(Sub() Handler(M, "Command1_Click"))
                            Assert.Equal(Color.Red, Ui.Run(Function() M.HelpText.BackColor))
                            Assert.Contains("Превышена допустимая нагрузка на сваю по R !", Ui.Run(Function() M.HelpText.Text))
                        Finally
                            Ui.Run(Sub()
                                       sros(1, 155) = ""
                                       M.HelpText.BackColor = Color.White
                                   End Sub)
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
        WithProject(Sub()
                        Try
                            Dim fields = Function() Ui.Run(Function() {M.Text2(0).Text, M.Text2(4).Text, M.Text2(6).Text, M.Text2(5).Text})
                            Ui.Run(Sub()
                                       sros(1, 155) = "110001" : sros(2, 155) = "110001"
                                       M.Text2(13).Text = "60/10/20/5"
                                       M.Text2(0).Text = "9" : M.Text2(4).Text = "3"
                                   End Sub)
                            Dim said = Ui.Answering(Sub() Handler(M, "Command3_Click"))
                            Assert.Contains(said, Function(s) s.Contains("Подобран куст: 4 свай в 2 ряд(а), ростверк 1.5 x 1.5 м."))
                            Assert.Equal({"4", "2", "1.5", "1.5"}, fields())
                            ' Over all loads the same group.
                            Ui.Run(Sub() M.Text2(0).Text = "9")
                            said = Ui.Answering(Sub() Handler(M, "Command47_Click"))
                            Assert.Contains(said, Function(s) s.Contains("Подобран куст: 4 свай"))
                            ' With R = 30 t no group fits the demo's 1.5 m: the message and the fields as they were.
                            Ui.Run(Sub() M.Text2(13).Text = "30/10/20/5")
                            said = Ui.Answering(Sub() Handler(M, "Command3_Click"))
                            Assert.Contains(said, Function(s) s.Contains("Куст в заданных пределах подбора не найден."))
                            Assert.Equal({"4", "2", "1.5", "1.5"}, fields())
                            ' Every cap (here the one): the cap without a group is named.
                            Ui.Run(Sub()
                                       Ms1ChangeIndex = 1 : M.PileGrid.Rows = 2 : Ms1ChangeIndex = 0
                                   End Sub)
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
        WithProject(Sub()
                        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "jobs_word")
                        IO.Directory.CreateDirectory(dir)
                        Dim keep = Ui.Run(Function() Field(Of String)("_pendingFilter"))
                        Try
                            Ui.Run(Sub()
                                       M.WordMenu.Enabled = False
                                       Handler(M, "file__Click")
                                   End Sub)
                            Assert.True(Ui.Run(Function() M.WordMenu.Enabled))
                            Ui.Run(Sub() SetField("_pendingFilter", IO.Path.Combine(dir, "w.sva")))
                            Ui.Answering(Sub() Handler(M, "m_wrd_Click"))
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
                                       SetField("_pendingFilter", keep)
                                       M.Enabled = True
                                   End Sub)
                            IO.Directory.Delete(dir, True)
                        End Try
                    End Sub)
    End Sub
End Class

End Namespace
