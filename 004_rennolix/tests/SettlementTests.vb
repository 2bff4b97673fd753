Imports System.Linq
Imports rennolix.Tests.MainWindowGroup.OptionsProject

Namespace SettlementGroup

''' <summary>
''' The settlement of a cap comes from the settlement program (003): 004 starts it as its module
''' (the modules item of the menu, as at load) and, with m_astra ticked, hands it the request in its
''' work folder (astra_os) and reads its answer (os_tr_xxx).
''' </summary>
Public Class SettlementTests
    ''' <summary>Runs a on the options project with the module started and m_astra ticked.</summary>
    Friend Shared Sub WithModule(a As Action)
        WithProject(Sub()
                        Try
                            Ui.Answering(Sub() Ui.Press(M.FdMenuItem), "Yes")
                            Ui.Run(Sub() M.m_astra.Checked = True)
                            Ui.PassKeyChecks()
                            a()
                        Finally
                            ' 004's end of the module at its close.
                            IO.File.WriteAllText(stempdir_ & "astra_os_end", """end""," & vbCrLf)
                            Ui.WaitFor(Function() Not IO.File.Exists(stempdir_ & "astra_os_end"))
                            Ui.Run(Sub()
                                       M.m_astra.Checked = False
                                       M.Check1.Checked = False
                                       F.os.Text6(4).Text = ""
                                       F.BoreholeForm.Text8.Text = ""
                                       SetField("_osState", CShort(0))
                                       For j = 1 To 61 : LskvTable(2, j) = 0 : Next
                                   End Sub)
                        End Try
                    End Sub)
    End Sub

    <Fact>
    Public Sub TheCapsSettlementIsComputedByTheSettlementProgram()
        WithModule(Sub()
                       ' The cap stands at a second borehole: loam 3 m over sand 15 m, Yч 1.9 above the base.
                       Ui.Run(Sub()
                                  Dim g = F.BoreholeForm.BoreholeGrid
                                  g.TextMatrix(2, 0) = "2" : g.TextMatrix(2, 1) = "150.2" : g.TextMatrix(2, 2) = "148"
                                  For j = 1 To 61 : LskvTable(2, j) = 0 : Next
                                  LskvTable(2, 1) = 2 : LskvTable(2, 2) = 1 : LskvTable(2, 32) = 3000 : LskvTable(2, 3) = 2 : LskvTable(2, 33) = 15000
                                  M.Combo9.Items.Add("2")
                                  SkvNames(1) = "2"
                                  F.BoreholeForm.Text8.Text = "1.9"
                              End Sub)
                       ' "Куст": the label shows what 003 answered.
                       Dim settle = Function()
                                        Ui.Answering(Sub() Ui.Press(M.Command1))
                                        Dim a = IO.File.ReadAllText(stempdir_ & "os_tr_xxx").Trim().Trim(""""c).Split("|"c)
                                        Assert.Equal(13, a.Length)
                                        Assert.Equal("Осадка: " & Format(Val(a(0)), "0.0#") & "мм", Ui.Run(Function() M.Label49.Text))
                                        Return Val(a(0))
                                    End Function
                       Dim s1 = settle()
                       Assert.True(s1 > 0, CStr(s1))
                       ' The sand under the pile tips twice as stiff: half the settlement.
                       Ui.Run(Sub() F.BoreholeForm.SoilGrid.TextMatrix(2, 3) = "6000")
                       Assert.Equal(s1 / 2, settle(), 2)
                       Dim said = Ui.Answering(Sub()
                                                   Ms1ChangeIndex = 1 : M.PileGrid.Rows = 1 : Ms1ChangeIndex = 0
                                                   Ui.Press(M.Command1)
                                               End Sub)
                       Assert.Contains(said, Function(s) s.Contains("Укажите марку ростверка."))
                   End Sub)
    End Sub

    <Fact>
    Public Sub ACapWithoutABoreholeGetsTheModulesAnswerAtOnce()
        WithModule(Sub()
                       Ui.Run(Sub()
                                  M.Combo9.Items.Clear()
                                  SkvNames(1) = ""
                              End Sub)
                       ' Without the answer 004 waits out its 10 s and says "Не получен ответ от расчетного модуля!".
                       Assert.Empty(Ui.Answering(Sub() Ui.Press(M.Command1)))
                       ' With Rгр given the stress check passes and the label shows the module's code.
                       Ui.Run(Sub() F.os.Text6(4).Text = "50")
                       Assert.Empty(Ui.Answering(Sub() Ui.Press(M.Command1)))
                       Assert.Equal("Толща грунта мала", Ui.Run(Function() M.Label49.Text))
                   End Sub)
    End Sub

    <Fact>
    Public Sub TheReportOfTheConditionalFoundationIsWrittenWithoutAnError()
        WithModule(Sub()
                       Ui.Press(M.Check1)
                       Assert.Empty(Ui.Answering(Sub() Ui.Press(M.Command1)))
                       Assert.Empty(Ui.Answering(Sub() Ui.Press(F.Form3.ConditionalFoundationItem)))
                       ' The saved report, read back (Mono's RTF keeps its Latin text).
                       Assert.Contains("Yh1 = ", Ui.Run(Function() F.Form3.RichTextBox1.Text))
                   End Sub)
    End Sub

    <Fact>
    Public Sub TheReportOffersToStartTheSettlementProgramOnceItHasEnded()
        Ui.PassKeyChecks()
        WithProject(Sub()
                        Dim held = 0
                        Try
                            ' No settlement program of this work folder runs.
                            EndSettlementProgram()
                            Dim report = Function(answer As String) Ui.Answering(Sub()
                                                                                     M.erfeh1.Enabled = True : M.Label52.BackColor = Drawing.Color.White
                                                                                     Ui.Press(M.erfeh(3))
                                                                                 End Sub, answer)
                            ' It runs, still loading (its first mutex only)...
                            held = CreateMutex(0, 1, "ZENMETRO-OS_")
                            Assert.Contains(report(Nothing), Function(s) s.Contains("Дождитесь окончания загрузки"))
                            ' ...and ends: the report asks to start it.
                            CloseHandle(held) : held = 0
                            Assert.Contains(report("No"), Function(s) s.Contains("Запустить программу ?"))
                        Finally
                            If held <> 0 Then CloseHandle(held)
                        End Try
                    End Sub)
    End Sub
End Class

End Namespace
