Imports System.Linq
Imports System.Drawing
Imports System.Collections.Generic
Imports rennolix.Tests.MainWindowGroup
Imports rennolix.Tests.MainWindowGroup.OptionsProject

Namespace CalculationsGroup

''' <summary>
''' The calculations of the main window on the small project of OptionsProject (two caps of four
''' piles, two load combinations in kombi, a borehole); a cap made here gets its loads typed into
''' kombi as a user types them. The calculations lie behind the demo's checks, which the tests
''' pass by Ui.PassKeyChecks.
''' </summary>
Friend Module Calc
    ''' <summary>
    ''' A new cap "Ф3" from the fields as they stand ("Добавить новую марку"), its combinations
    ''' (N|Mx|My|Tx|Ty) typed into kombi, which the user then closes. A new cap has no tests; here
    ''' tests give its R and N ("Результаты испытаний").
    ''' </summary>
    Friend Sub NewCapWithLoads(ParamArray loads As String())
        Ui.Answering(Sub() Ui.Press(M.Command33), "Ф3")
        Ui.Run(Sub() Ui.Press(M.Command31))
        Ui.Run(Sub()
                   F.kombi.Text1.Text = CStr(loads.Length)
                   Handler(F.kombi, "Text1_Validated")
                   For r = 1 To loads.Length
                       Dim c = loads(r - 1).Split("|"c)
                       For k = 1 To 5 : F.kombi.MS1.TextMatrix(r, k) = c(k - 1) : Next
                   Next
                   F.kombi.Close()
                   Ui.Answering(Sub() Ui.Press(M.Button3), "110001")
    End Sub)
        Ui.Answering(Sub() Ui.Press(M.Button3), "110001")
    End Sub

    ''' <summary>
    ''' Runs a on the small project behind the key checks with "Работаю на ОС Astra Linux" ticked, as
    ''' the reinforcement module needs; then clears Ф3 and HelpText's colour, and puts the pile
    ''' concrete and the tick back as they were.
    ''' </summary>
    Friend Sub OnAstra(a As Action)
        WithProject(Sub()
                        Dim astra = Ui.Run(Function() M.m_astra.Checked), concrete = Ui.Run(Function() M.Combo11.SelectedIndex)
                        Try
                            Ui.PassKeyChecks()
                            If Not astra Then Ui.Run(Sub() Ui.Press(M.m_astra))
                            a()
                        Finally
                            ClearCap3()
                            Ui.Run(Sub()
                                       M.m_astra.Checked = astra : M.Combo11.SelectedIndex = concrete : M.HelpText.BackColor = Color.White
                                   End Sub)
                        End Try
                    End Sub)
    End Sub

    ''' <summary>The current cap's ties' diameter (Combo4) and plate of 300 x 300 mm, as the reinforcement asks.</summary>
    Friend Sub Ties()
        Ui.Run(Sub()
                   M.Combo4.SelectedIndex = 2 : M.Text2(45).Text = "300" : M.Text2(46).Text = "300"
               End Sub)
    End Sub

    Friend Sub ClearCap3()
        Ui.Run(Sub()
                   For j = 0 To 165 : sros(3, j) = Nothing : Next
                   For j = 0 To RosnTable.GetUpperBound(1) : RosnTable(3, j) = Nothing : Next
               End Sub)
    End Sub
End Module

''' <summary>
''' "Армир": the cap's request goes to the reinforcement module (the stand-in balka.exe, started at
''' load, signalled through astra_bl with "Работаю на ОС Astra Linux" ticked), and 004 reads its
''' answer 1.rmo into the fields and the report; a thicker slab needs less steel.
''' </summary>
Public Class ReinforcementRunTests
    <Fact>
    Public Sub TheModulesAnswerIsReadIntoTheFieldsAndTheReport()
        WithProject(Sub()
                        Dim astra = Ui.Run(Function() M.m_astra.Checked)
                        Try
                            Assert.Equal(1S, Ui.Run(Function() Field(Of Short)("_blState")))
                            Ui.PassKeyChecks()
                            If Not astra Then Ui.Run(Sub() Ui.Press(M.m_astra))
                            Ui.Run(Sub()
                                       M.Combo4.SelectedIndex = 2 : M.Text2(45).Text = "300" : M.Text2(46).Text = "300"
                                       If M.Check1.Checked = False Then Ui.Press(M.Check1)
                                   End Sub)
                            Dim said = Ui.Answering(Sub() Ui.Press(M.Command26))
                            Assert.DoesNotContain(said, Function(s) s.Contains("модул"))
                            ' The bottom mesh in X: the module's area in the field, its text in the report.
                            Dim area = Ui.Run(Function() M.Text10.Text)
                            Assert.StartsWith("As = ", area)
                            Assert.Contains("Плита, Mx (низ): M = ", Ui.Run(Function() F.Form3.RichTextBox1.Text))
                            Ui.Run(Sub() M.Text2(10).Text = "1.6/1.7/5")
                            Ui.Answering(Sub() Ui.Press(M.Command26))
                            Dim area2 = Ui.Run(Function() M.Text10.Text)
                            Assert.StartsWith("As = ", area2)
                            Assert.True(Val(Mid(area2, 6)) < Val(Mid(area, 6)), area & " / " & area2)
                            Assert.Empty(Ui.Errors)
                        Finally
                            Ui.Run(Sub()
                                       M.m_astra.Checked = astra : M.Check1.Checked = False
                                   End Sub)
                        End Try
                    End Sub)
    End Sub

    ''' <summary>"Все" runs each combination on its own loads and keeps the governing one's steel.</summary>
    <Fact>
    Public Sub AllCombinationsShowTheGoverningOne()
        OnAstra(Sub()
                    NewCapWithLoads("150|5|4|1|1", "90|2|2|0|0")
                    Ties()
                    Dim area = Function(c As Integer)
                                   Ui.Run(Sub() M.Combo10.SelectedIndex = c)
                                   Ui.Answering(Sub() Ui.Press(M.Command26))
                                   Return Ui.Run(Function() M.Text10.Text)
                               End Function
                    Dim all = area(0)
                    Assert.Equal(area(1), all)
                    Assert.True(Val(Mid(area(2), 6)) < Val(Mid(all, 6)), all)
                End Sub)
    End Sub

    ''' <summary>The piles' "Армир" (MainForm) shows each cap's own bars, one cap after another.</summary>
    <Fact>
    Public Sub ThePilesBarsAreShownForEachCapInTurn()
        OnAstra(Sub()
                    Dim piles = Function()
                                    Ui.Answering(Sub() Ui.Press(M.Command45))
                                    Assert.Empty(Ui.Answering(Sub() Ui.Press(F.MainForm.Command26)))
                                    Dim r = Ui.Run(Function() {F.MainForm.Text3.Text, F.MainForm.Text5.Text, F.MainForm.Text4.Text})
                                    Ui.Run(Sub() F.MainForm.Close())
                                    Return r
                                End Function
                    Dim light = {"нет расчетного усилия", "4Ø10", "As = 3.14 см2"}
                    Assert.Equal(light, piles())
                    Assert.Equal(light, piles())
                    ' Two piles in one row share the cap's moments: a new cap of them, Mx = My = 8 t*m.
                    NewCapWithLoads("100|8|8|0|0")
                    Ui.Run(Sub()
                               M.Text2(0).Text = "2" : M.Text2(4).Text = "1"
                           End Sub)
                    Assert.Equal({"As = 4.75 см2", "4Ø14", "As = 6.16 см2"}, piles())
                    ' Ф1 again after Ф3: its own bars, not Ф3's pile moment.
                    Ui.Run(Sub() M.PileGrid.Row = 1)
                    Assert.Equal(light, piles())
                    ' With the capacity by soil (B20 piles), Ф1 takes the pile moment it gives.
                    Ui.Run(Sub()
                               F.PileCapacityForm.Check9.Checked = True : M.Combo11.SelectedIndex = 7
                           End Sub)
                    Assert.Equal({"As = 0.67 см2", "4Ø10", "As = 3.14 см2"}, piles())
                    Assert.Empty(Ui.Errors)
                End Sub)
    End Sub

    ''' <summary>
    ''' Two piles in one row under My alone: the pile's My section governs, and its bars are both
    ''' the ones shown and the ones kept for the cap (IsfmTable columns 13 and 14).
    ''' </summary>
    <Fact>
    Public Sub ThePilesGoverningMySectionKeepsItsBars()
        OnAstra(Sub()
                    NewCapWithLoads("100|0|8|0|0")
                    Ui.Run(Sub()
                               M.Text2(0).Text = "2" : M.Text2(4).Text = "1"
                           End Sub)
                    Ui.Answering(Sub() Ui.Press(M.Command45))
                    Ui.Answering(Sub() Ui.Press(F.MainForm.Command26))
                    Dim shown = Ui.Run(Function() F.MainForm.Text1(2).Text)
                    Ui.Run(Sub() F.MainForm.Close())
                    Assert.Equal("4Ø14", shown)
                    Assert.Equal({14S, 4S}, Ui.Run(Function() {IsfmTable(M.PileGrid.Row, 13), IsfmTable(M.PileGrid.Row, 14)}))
                End Sub)
    End Sub

    ''' <summary>
    ''' A run stopped by the cluster's guard (a new cap with no tests) leaves the flags as a finished
    ''' run does: "Куст" on another cap starts its report afresh each time, and "Армир" gives its steel.
    ''' </summary>
    <Fact>
    Public Sub AfterTheGuardsMessageTheNextRunsGiveTheirResults()
        OnAstra(Sub()
                    Ui.Answering(Sub() Ui.Press(M.Command33), "Ф3")
                    Ties()
                    Dim said = Ui.Answering(Sub() Ui.Press(M.Command26))
                    Assert.Contains(said, Function(s) s.Contains("Отключен расчет несущей способности по грунту на прижим"))
                    Ui.Run(Sub() M.PileGrid.Row = 1)
                    Ties()
                    Dim kust = Function()
                                   Ui.Answering(Sub() Ui.Press(M.Command1))
                                   Assert.True(Ui.Run(Function() F.kust.Visible))
                                   Ui.Run(Sub() F.kust.Close())
                                   Return Ui.Run(Function() M.ReportBox.Text)
                               End Function
                    Assert.Equal(kust(), kust())
                    Ui.Run(Sub() M.Text10.Text = "")
                    Ui.Answering(Sub() Ui.Press(M.Command26))
                    Assert.StartsWith("As = ", Ui.Run(Function() M.Text10.Text))
                    Assert.Empty(Ui.Errors)
                End Sub)
    End Sub

    ''' <summary>
    ''' A run without the live load ("Нет" to the question) that the guard stops gives the user's
    ''' live load back and hides its notice (Label48), as a finished run does.
    ''' </summary>
    <Fact>
    Public Sub AStoppedRunWithoutTheLiveLoadGivesItBack()
        OnAstra(Sub()
                    Ui.Answering(Sub() Ui.Press(M.Command33), "Ф3")
                    Ties()
                    Try
                        Ui.Run(Sub()
                                   M.Text2(31).Text = "0.5"
                                   If Not M.Check1.Checked Then Ui.Press(M.Check1)
                                   If Not M.CheckedMenuItem.Checked Then Ui.Press(M.CheckedMenuItem)
                               End Sub)
                        Dim said = Ui.Answering(Sub() Ui.Press(M.Command26), "No")
                        Assert.Contains(said, Function(s) s.Contains("на прижим"))
                        Assert.Equal({"0.5", "False"}, Ui.Run(Function() {M.Text2(31).Text, CStr(M.Label48.Visible)}))
                    Finally
                        Ui.Run(Sub()
                                   M.CheckedMenuItem.Checked = False : M.Check1.Checked = False
                               End Sub)
                    End Try
                End Sub)
    End Sub

    ''' <summary>
    ''' A karst combination ("карст" in kombi) whose first sub-case is off runs the sub-case that is
    ''' on over the karst layout: with the upper right pile left out, the slab's bottom mesh in X
    ''' takes other steel than on the plain layout.
    ''' </summary>
    <Fact>
    Public Sub AKarstSubCaseAfterAnOffFirstOneRunsOnTheKarstLayout()
        Dim keep = Ui.Run(Function() New Object() {skarst, b_karst_ch(0), i_skarst})
        OnAstra(Sub()
                    Try
                        NewCapWithLoads("150|5|4|1|1")
                        Ties()
                        Ui.Answering(Sub() Ui.Press(M.Command26))
                        Dim plain = Ui.Run(Function() M.Text10.Text)
                        Ui.Run(Sub() Ui.Press(M.Command31))
                        Ui.Run(Sub()
                                   F.kombi.MS1.TextMatrix(1, 6) = "карст" : F.kombi.Close()
                                   Ui.Press(M.m_karst_d)
                               End Sub)
                        Assert.True(Ui.WaitFor(Function() F.karst.Visible))
                        Ui.Run(Sub()
                                   F.karst.AllCapsRadio.Checked = True : F.karst.Button11.PerformClick()
                                   F.karst.UpperRightCheck.Checked = True : F.karst.Close()
                               End Sub)
                        Assert.True(Ui.WaitFor(Function() Timer18Index = 0 AndAlso M.Enabled))
                        Ui.Answering(Sub() Ui.Press(M.Command26))
                        Assert.StartsWith("As = ", plain)
                        Assert.NotEqual(plain, Ui.Run(Function() M.Text10.Text))
                        Assert.Empty(Ui.Errors)
                    Finally
                        Ui.Run(Sub()
                                   skarst = CStr(keep(0)) : b_karst_ch(0) = CBool(keep(1)) : i_skarst = CShort(keep(2))
                               End Sub)
                    End Try
                End Sub)
    End Sub

    ''' <summary>
    ''' "Мх и Му в обеих направлениях" runs each combination of "Все" with the four pairs of
    ''' directions; the run ends with the directions the user set.
    ''' </summary>
    <Fact>
    Public Sub TheDirectionsVariantsEndWithTheUsersDirections()
        OnAstra(Sub()
                    Ties()
                    Dim dirs = Function() Ui.Run(Function() M.Command11.Text & " / " & M.Command12.Text)
                    Dim before = dirs()
                    Try
                        Ui.Run(Sub() M.Check2.Checked = True)
                        Ui.Answering(Sub() Ui.Press(M.Command26))
                        Assert.Equal(before, dirs())
                    Finally
                        Ui.Run(Sub() M.Check2.Checked = False)
                    End Try
                End Sub)
    End Sub

    ''' <summary>
    ''' Only My gives the slab a top moment: the top mesh in X, without a force of its own, takes
    ''' the bars of the one in Y.
    ''' </summary>
    <Fact>
    Public Sub TheTopMeshInXWithoutAForceTakesTheYMeshsBars()
        OnAstra(Sub()
                    NewCapWithLoads("20|0|30|0|0")
                    Ties()
                    Ui.Answering(Sub() Ui.Press(M.Command26))
                    Assert.Equal("нет расчетного усилия", Ui.Run(Function() M.Text7.Text))
                    Dim d = Ui.Run(Function() {IsfmTable(M.PileGrid.Row, 5), IsfmTable(M.PileGrid.Row, 7)})
                    Assert.True(d(0) > 0, d(0).ToString())
                    Assert.Equal(d(0), d(1))
                End Sub)
    End Sub
End Class

''' <summary>
''' "Куст" shows the pile loads of the maximum set in kust; another N, another picture; fewer piles
''' than the layout's positions, the shortage and the loads of the piles placed.
''' </summary>
Public Class PileLoadPictureTests
    <Fact>
    Public Sub KustOpensWithThePileLoads()
        WithProject(Sub()
                        Ui.PassKeyChecks()
                        Dim picture = Function() Ui.Run(Function()
                                                            Using ms As New IO.MemoryStream()
                                                                F.kust.SchemePicture.Image.Save(ms, Imaging.ImageFormat.Png)
                                                                Return Convert.ToBase64String(ms.ToArray())
                                                            End Using
                                                        End Function)
                        Ui.Answering(Sub() Ui.Press(M.Command1))
                        Assert.True(Ui.Run(Function() F.kust.Visible))
                        Dim first = picture()
                        Ui.Run(Sub() F.kust.Close())
                        Ui.Run(Sub() M.Text2(1).Text = "60")
                        Ui.Answering(Sub() Ui.Press(M.Command1))
                        Assert.True(Ui.Run(Function() F.kust.Visible))
                        Assert.NotEqual(first, picture())
                        Ui.Run(Sub() F.kust.Close())
                        ' Three piles of the four positions: the shortage message, and the corner pile
                        ' (A) of the punching check takes more than of four piles.
                        Dim corner = Function() Val(Ui.Run(Function() M.ReportBox.Text).Split({"угловую сваю :"}, StringSplitOptions.None)(1))
                        Dim four = corner()
                        Ui.Run(Sub() M.Text2(0).Text = "3")
                        Ui.Answering(Sub() Ui.Press(M.Command1))
                        Ui.Run(Sub() F.kust.Close())
                        Assert.StartsWith("Не хватило свай !", Ui.Run(Function() M.HelpText.Text))
                        Assert.True(corner() > four, four & " / " & corner())
                    End Sub)
    End Sub
End Class

''' <summary>"Н" lists each cap's largest and smallest N over the combinations typed into kombi.</summary>
Public Class NmaxNminTests
    <Fact>
    Public Sub TheTableHoldsTheTypedCombinations()
        WithProject(Sub()
                        Try
                            ' The Nmax button of the window then checks the cap, behind the key checks.
                            Ui.PassKeyChecks()
                            NewCapWithLoads("120|0|0|0|0", "70|2|0|0|0", "90|0|1|0|0")
                            Ui.Answering(Sub() Ui.Press(M.Command35))
                            Dim rows = Ui.Run(Function() F.Nmax_min.ResultsGrid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)))).ToList())
                            Assert.Contains(rows, Function(r) r.StartsWith("Ф3|120.0|70.0|1 / 2"))
                        Finally
                            ClearCap3()
                        End Try
                    End Sub)
    End Sub
End Class

''' <summary>
''' A cap just made takes the combinations typed into kombi: Combo10 lists them and the slab check
''' of "Все" goes through them.
''' </summary>
Public Class TypedLoadsTests
    <Fact>
    Public Sub TheNewCapsCombinationsAreListedAndChecked()
        WithProject(Sub()
                        Try
                            Ui.PassKeyChecks()
                            NewCapWithLoads("120|0|0|0|0", "70|2|0|0|0", "90|0|1|0|0")
                            Assert.Equal({"Все", " 1", " 2", " 3"}, Ui.Run(Function() M.Combo10.Items.Cast(Of Object)().Select(Function(o) CStr(o)).ToArray()))
                            Ui.Answering(Sub() Ui.Press(M.Command37))
                            Assert.Contains("Расчетная нагрузка на угловую сваю :", Ui.Run(Function() M.ReportBox.Text))
                        Finally
                            ClearCap3()
                        End Try
                    End Sub)
    End Sub
End Class

''' <summary>
''' "Сохранить отчет" of the report shown by "Редактор": written beside the saved project, and
''' without a saved project the code's own message instead of "Отчет сохранен !".
''' </summary>
Public Class ReportSaveTests
    <Fact>
    Public Sub TheEditorsReportIsWrittenBesideTheProject()
        WithProject(Sub() InFolder("calc_rep", Sub(dir)
                        Dim title = Ui.Run(Function() M.Text)
                        Try
                            Ui.Run(Sub()
                                       M.Text = "Zenmetro - Ростверк"
                                       M.ReportBox.Text = "Slab report 42"
                                   End Sub)
                            Ui.Run(Sub() Ui.Press(M._Command48_2))
                            Dim said = Ui.Answering(Sub() Ui.Press(F.Form3.SaveReportItem))
                            Assert.Contains(said, Function(s) s.Contains("Сохраните предварительно расчет !"))
                            Ui.Run(Sub() F.Form3.Close())
                            ' As the save of the project names it.
                            Ui.Run(Sub() M.Text = "Zenmetro - Ростверк ( " & dir & "/p.sva )")
                            Ui.Run(Sub() Ui.Press(M._Command48_2))
                            said = Ui.Answering(Sub() Ui.Press(F.Form3.SaveReportItem))
                            Assert.Contains(said, Function(s) s.Contains("Отчет сохранен !"))
                            Dim saved = IO.Directory.GetFiles(dir, "p*.rtf")
                            Assert.Single(saved)
                            Assert.Contains("Slab report 42", Ui.Run(Function()
                                                                         Using r As New RichTextBox()
                                                                             r.LoadFile(saved(0))
                                                                             Return r.Text
                                                                         End Using
                                                                     End Function))
                        Finally
                            Ui.Run(Sub()
                                       If F.Form3.Visible Then F.Form3.Close()
                                       M.Text = title
                                   End Sub)
                        End Try
                    End Sub))
    End Sub
End Class

''' <summary>
''' "Подбор всех кустов" shows "СТОП РАСЧЕТ" while it runs; pressed, the caps after the current
''' one are left, and the item goes again at the end.
''' </summary>
Public Class StopItemTests
    <Fact>
    Public Sub TheAllCapsSelectionStopsAtTheUsersStop()
        WithProject(Sub()
                        Dim stopper As Windows.Forms.Timer = Nothing
                        Try
                            Ui.PassKeyChecks()
                            ' With R = 30 t no group fits: every cap goes through all its groups.
                            Ui.Run(Sub()
                                       sros(1, 155) = "110001" : sros(2, 155) = "110001"
                                       M.Text2(13).Text = "30/10/20/5"
                                       stopper = New Windows.Forms.Timer With {.Interval = 50}
                                       AddHandler stopper.Tick, Sub()
                                                                    If M.StopCalculationItem.Visible And M.StopCalculationItem.Enabled Then
                                                                        stopper.Stop()
                                                                        Ui.Press(M.StopCalculationItem)
                                                                    End If
                                                                End Sub
                                       stopper.Start()
                                   End Sub)
                            Dim said = Ui.Answering(Sub() Ui.Press(M._Command46_1))
                            Assert.Contains(said, Function(s) s.Contains("Не подобран куст для ростверков: Ф1"))
                            Assert.DoesNotContain(said, Function(s) s.Contains("Ф2"))
                            Assert.False(Ui.Run(Function() M.StopCalculationItem.Visible))
                        Finally
                            Ui.Run(Sub()
                                       If stopper IsNot Nothing Then stopper.Stop()
                                       sros(1, 155) = "" : sros(2, 155) = ""
                                   End Sub)
                        End Try
                    End Sub)
    End Sub
End Class

''' <summary>
''' The capacity by soil with a seismicity of 7 (as a project holds it) runs the pile for X, then
''' for Y; a single pile takes the head moment. The same load along X or along Y gives the same
''' pile moment, and Fd is the smaller of the two axes in both cases.
''' </summary>
Public Class SeismicCapacityTests
    <Fact>
    Public Sub TheSameLoadAlongXOrYGivesTheSameFigures()
        WithProject(Sub()
                        Dim keep = Ui.Run(Function() {M.m_astra.Checked, M.CombinedModeItem.Checked, F.PileCapacityForm.Check4.Checked})
                        Dim concrete = Ui.Run(Function() M.Combo11.SelectedIndex)
                        Try
                            Ui.PassKeyChecks()
                            Dim run = Function(mx As String, tx As String, my As String, ty As String)
                                          Ui.Run(Sub()
                                                     M.Text2(0).Text = "1" : M.Text2(4).Text = "1"
                                                     M.Text2(2).Text = mx : M.Text2(8).Text = tx : M.Text2(7).Text = my : M.Text2(9).Text = ty
                                                     F.PileCapacityForm.Check9.Checked = True : F.PileCapacityForm.Check4.Checked = True : M.Combo11.SelectedIndex = 7
                                                     M.m_astra.Checked = True : M.CombinedModeItem.Checked = False
                                                     SetField("ssesm", "7")
                                                 End Sub)
                                          Ui.Answering(Sub() Ui.Press(M.Command1))
                                          Return Ui.Run(Function()
                                                            If F.kust.Visible Then F.kust.Close()
                                                            Return {Field(Of Single)("_pileMomentX"), Field(Of Single)("_pileMomentY"), CSng(Val(Field(Of String)("sfd")))}
                                                        End Function)
                                      End Function
                            Dim alongX = run("5", "2", "0", "0"), alongY = run("0", "0", "5", "2")
                            Assert.True(alongX(0) > 0, alongX(0).ToString())
                            Assert.Equal(alongX(0), alongY(1))
                            Assert.Equal(alongX(2), alongY(2))
                        Finally
                            Ui.Run(Sub()
                                       SetField("ssesm", "6")
                                       M.m_astra.Checked = keep(0) : M.CombinedModeItem.Checked = keep(1) : F.PileCapacityForm.Check4.Checked = keep(2) : M.Combo11.SelectedIndex = concrete
                                   End Sub)
                        End Try
                    End Sub)
    End Sub
End Class

End Namespace
