Imports System.Linq
Imports System.Reflection
Imports System.Drawing
Imports System.Collections.Generic
Imports rennolix.Tests.MainWindowGroup.OptionsProject

Namespace MainWindowGroup

''' <summary>
''' A small project as the main window keeps it: two caps Ф1 and Ф2 (1.5 x 1.5 m, four piles 0.3
''' m, typed into Form1's fields and stored by its own prisvoenie), two load combinations in kombi,
''' one borehole of two soils (loam 4 m over sand 16 m) in BoreholeForm, chosen in Combo9.
''' </summary>
Friend NotInheritable Class OptionsProject
    Friend Shared ReadOnly Property F As Global.rennolix.My.MyProject.MyForms
        Get
            Return Global.rennolix.My.MyProject.Forms
        End Get
    End Property

    Friend Shared ReadOnly Property M As Form1
        Get
            Return Ui.MainWindow
        End Get
    End Property

    Friend Shared Function Field(Of T)(name As String) As T
        Return CType(GetType(Form1).GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(M), T)
    End Function

    Friend Shared Sub SetField(name As String, v As Object)
        GetType(Form1).GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(M, v)
    End Sub

    ''' <summary>
    ''' Runs a with a folder of its own for the project's files; after it the file name the main
    ''' window keeps (_pendingFilter) is put back and the folder removed.
    ''' </summary>
    Friend Shared Sub InFolder(name As String, a As Action(Of String))
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), name)
        IO.Directory.CreateDirectory(dir)
        Dim keep = Ui.Run(Function() Field(Of String)("_pendingFilter"))
        Try
            a(dir)
        Finally
            Ui.Run(Sub() SetField("_pendingFilter", keep))
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

    ''' <summary>The processes of a module (exe) that run for this work folder.</summary>
    Friend Shared Function ModuleProcesses(exe As String) As List(Of Integer)
        Return IO.Directory.GetDirectories("/proc").Where(
            Function(d)
                Try
                    Dim c = IO.File.ReadAllText(d & "/cmdline")
                    Return c.Contains(exe) AndAlso c.Contains(stempdir_)
                Catch
                    Return False
                End Try
            End Function).Select(Function(d) CInt(IO.Path.GetFileName(d))).ToList()
    End Function

    ''' <summary>Ends the settlement programs of this work folder (started at load) and waits until they are gone.</summary>
    Friend Shared Sub EndSettlementProgram()
        For Each pid In ModuleProcesses("osadka.exe") : Process.GetProcessById(pid).Kill() : Next
        Assert.True(Ui.WaitFor(Function() ModuleProcesses("osadka.exe").Count = 0))
    End Sub

    ''' <summary>Runs a with the project open and puts the window back as it was after it.</summary>
    Friend Shared Sub WithProject(a As Action)
        Ui.WaitFor(Function() kaktiv = 1 AndAlso dsys6 = 1)
        Dim rows = Ui.Run(Function() M.PileGrid.Rows)
        Ui.Run(AddressOf Make)
        Try
            a()
        Finally
            Ui.Run(Sub()
                       For Each fm As Form In {F.CoefficientsForm, F.SoilWeightForm, F.os, F.kombi, F.Form1_, F.sort, F.karst, F.Form3, F.koef_table}
                           If fm.Visible Then fm.Close()
                       Next
                       Ms1ChangeIndex = 1 : M.PileGrid.Rows = rows : Ms1ChangeIndex = 0
                       For r = 1 To 2
                           For j = 0 To 165 : sros(r, j) = Nothing : Next
                           For j = 0 To RosnTable.GetUpperBound(1) : RosnTable(r, j) = Nothing : Next
                       Next
                       For j = 0 To 61 : LskvTable(1, j) = 0 : Next
                       F.BoreholeForm.BoreholeGrid.Rows = 2
                       M.Combo9.Items.Clear()
                       M.Combo14.SelectedIndex = 0
                       F.PileCapacityForm.Check9.Checked = False
                       M.Enabled = True
                   End Sub)
        End Try
    End Sub

    Private Shared Sub Make()
        Dim w = M
        Ms1ChangeIndex = 1
        w.PileGrid.Rows = 3
        For r = 1 To 2
            w.PileGrid.TextMatrix(r, 0) = r & "к"
            w.PileGrid.TextMatrix(r, 1) = "Ф" & r
            sros(r, 1) = "Ф" & r
        Next
        w.PileGrid.Row = 1
        Ms1ChangeIndex = 0
        w.Combo14.SelectedIndex = 0
        ' Piles, N, Mx, d, rows, Y, X, My, Tx, Ty, h/depth/length, Yк, Хк, R/Q/N/M, Nmin set, pedestal,
        ' Rb, Rbt; the lower mesh 10 mm.
        Dim v = {"4", "100", "5", "0.3", "2", "1.5", "1.5", "5", "2", "2", "1.2/1.7/5", "0.3", "0.3", "60/10/20/5", "80", "3", "3", "1", "1", "", "0.6", "0.6", "0.6", "0.1", "1150", "105"}
        For i = 0 To v.Length - 1
            If v(i) <> "" Then w.Text2(i).Text = v(i)
        Next
        w.Text2(48).Text = "-0.5" : w.Text2(47).Text = "60/10/20/5" : w.Text2(32).Text = "3060000" : w.Text2(33).Text = "1550" : w.Text2(34).Text = "155"
        w.Combo3.SelectedIndex = 4
        F.kombi.Text1.Text = "2"
        Handler(F.kombi, "Text1_Validated")
        Dim loads = {"100|5|2|2|1|0", "80|3|3|1|1|0"}
        For r = 1 To 2
            Dim c = loads(r - 1).Split("|"c)
            For k = 1 To 6 : F.kombi.MS1.TextMatrix(r, k) = c(k - 1) : Next
        Next
        SetField("_currentGridRow", CShort(1))
        Handler(w, "prisvoenie")
        For j = 2 To 165 : sros(2, j) = sros(1, j) : Next
        For j = 0 To RosnTable.GetUpperBound(1) : RosnTable(2, j) = RosnTable(1, j) : Next
        Dim b = F.BoreholeForm
        b.Text1.Text = "150" : b.Text2.Text = "1" : b.Text4.Text = "1" : b.Text7.Text = "6" : b.Text9.Text = "-2"
        b.SoilGrid.Rows = 4
        ' №, name, -, E, YII, FiII, CII, -, -, type, YI, FiI, CI.
        Dim soils = {"1|Суглинок||1500|1.9|20|2|||1|2.0|18|1.8", "2|Песок||3000|1.8|30|0|||2|1.9|28|0"}
        For r = 1 To 2
            Dim c = soils(r - 1).Split("|"c)
            For k = 0 To c.Length - 1
                If c(k) <> "" Then b.SoilGrid.TextMatrix(r, k) = c(k)
            Next
        Next
        b.BoreholeGrid.Rows = 3
        b.BoreholeGrid.TextMatrix(1, 0) = "1" : b.BoreholeGrid.TextMatrix(1, 1) = "150.5" : b.BoreholeGrid.TextMatrix(1, 2) = "147"
        For j = 1 To 61 : LskvTable(1, j) = 0 : Next
        LskvTable(1, 1) = 2 : LskvTable(1, 2) = 1 : LskvTable(1, 32) = 4000 : LskvTable(1, 3) = 2 : LskvTable(1, 33) = 16000
        w.Combo9.Items.Clear() : w.Combo9.Items.Add("1") : w.Combo9.SelectedIndex = 0
        SkvNames(1) = "1" : SkvNames(2) = "1"
        ' Selecting the other cap and back loads the combinations into Combo10, as a click does.
        w.PileGrid.Row = 2
        w.PileGrid.Row = 1
    End Sub
End Class

''' <summary>Job 1: a project saved and opened back has its caps, fields and choices again.</summary>
Public Class SaveAndOpenTests
    <Fact>
    Public Sub AProjectSavedAndOpenedBackHasItsValuesAgain()
        WithProject(Sub() InFolder("opt_open", Sub(dir)
                        Dim state = Function() Ui.Run(Function() New String() {M.Text2(0).Text, M.Text2(6).Text, M.Text2(3).Text, CStr(M.Combo1.SelectedIndex), CStr(M.Combo3.SelectedIndex), CStr(M.PileGrid.Rows), M.PileGrid.TextMatrix(2, 0).Trim(), M.PileGrid.TextMatrix(2, 1), CStr(M.rfefwe.Checked), F.kombi.MS1.TextMatrix(2, 1)})
                        ' Saved under the name the report uses (ending in "$"), which the open reads without a dialog.
                        Ui.Answering(Sub()
                                         M.Combo1.SelectedIndex = 8
                                         M.rfefwe.Checked = True
                                         SetField("_pendingFilter", IO.Path.Combine(dir, "p.sva$"))
                                         Ui.Press(M.FilterMenuItem)
                                     End Sub)
                        Dim saved = state()
                        Assert.Equal({"4", "1.5", "0.3", "8", "4", "3", "2к", "Ф2", "True", "80"}, saved)
                        Ui.Answering(Sub()
                                         M.Text2(0).Text = "9" : M.Text2(6).Text = "1.2" : M.Text2(3).Text = "0.4"
                                         M.Combo1.SelectedIndex = 2 : M.Combo3.SelectedIndex = 0 : M.rfefwe.Checked = False
                                         Ms1ChangeIndex = 1 : M.PileGrid.Rows = 2 : Ms1ChangeIndex = 0
                                         Ui.Press(M.OfFirstMenuItem)
                                     End Sub)
                        Assert.Equal(saved, state())
                    End Sub))
    End Sub

    ''' <summary>A file that is no project is refused; the current cap Ф2 and the edit of its X stay.</summary>
    <Fact>
    Public Sub AFileThatIsNoProjectIsRefusedAndTheCurrentCapKeepsItsEdit()
        WithProject(Sub() InFolder("opt_garbled", Sub(dir)
                        Dim file = IO.Path.Combine(dir, "g.sva")
                        IO.File.WriteAllText(file, "#$%garbled" & vbCrLf & "1,2")
                        Ui.Run(Sub() M.PileGrid.Row = 2)
                        Dim said = Ui.Answering(Sub()
                                                    M.Text2(6).Text = "1.3"
                                                    Dim keep = M.getfileOpen.InitialDirectory
                                                    M.getfileOpen.InitialDirectory = dir
                                                    BoreholeGroup.Steps.Choose(M.getfileOpen, file)
                                                    Ui.Press(M.OfFirstMenuItem)
                                                    M.getfileOpen.InitialDirectory = keep
                                                End Sub)
                        Assert.Contains(said, Function(s) s.Contains("не является файлом проекта"))
                        Assert.Equal({"2", "1.3"}, Ui.Run(Function() {CStr(M.PileGrid.Row), M.Text2(6).Text}))
                        ' Leaving the row stores the edit in Ф2, Ф1 keeps its own.
                        Ui.Run(Sub() M.PileGrid.Row = 1)
                        Assert.Equal({"1.3", "1.5"}, Ui.Run(Function() {sros(2, 3), sros(1, 3)}))
                    End Sub))
    End Sub
End Class

''' <summary>Job 9: the utilisation coefficients of the cap (PlotBox → CoefficientsForm).</summary>
Public Class UtilisationCoefficientsTests
    <Fact>
    Public Sub ThePictureShowsTheCoefficientsOfTheCalculatedCapAndClosingGivesTheWindowBack()
        Ui.PassKeyChecks()
        WithProject(Sub()
                        Ui.Answering(Sub() Ui.Press(M.Command1))
                        Ui.Answering(Sub() Ui.Press(M.PlotBox))
                        Assert.True(Ui.Run(Function() F.CoefficientsForm.Visible AndAlso Not M.Enabled))
                        Assert.Equal("Местная прочность подколонника (С)", Ui.Run(Function() F.CoefficientsForm.ResultGrid.TextMatrix(1, 0)))
                        Assert.Equal("Площадь сечения арматуры (As)", Ui.Run(Function() F.CoefficientsForm.ResultGrid.TextMatrix(6, 0)))
                        Ui.Run(Sub() F.CoefficientsForm.Close())
                        Assert.True(Ui.Run(Function() M.Enabled))
                        ' Without a cap the code's own message, and no table.
                        Dim said = Ui.Answering(Sub()
                                                    Ms1ChangeIndex = 1 : M.PileGrid.Rows = 1 : Ms1ChangeIndex = 0
                                                    Ui.Press(M.PlotBox)
                                                End Sub)
                        Assert.Contains(said, Function(s) s.Contains("Укажите марку ростверка."))
                        Assert.False(Ui.Run(Function() F.CoefficientsForm.Visible))
                    End Sub)
    End Sub
End Class

''' <summary>Job 10: vibration of a machine foundation (koleb) and the cost of the foundation.</summary>
Public Class VibrationAndCostTests
    <Fact>
    Public Sub AnEquipmentCapGetsItsVibrationRatioAndEveryCapItsCost()
        Ui.PassKeyChecks()
        WithProject(Sub()
                        Ui.Answering(Sub() Ui.Press(M.Command36))
                        Dim cost = Ui.Run(Function() M._Text71_2.Text)
                        Assert.True(cost.StartsWith("C: ") AndAlso Val(cost.Substring(3)) > 0, cost)
                        Assert.Equal("K:---", Ui.Run(Function() M.TextBox1.Text))
                        ' Under equipment, with the capacity by soil: the machine at 600 rpm is
                        ' checked, above 1000 rpm no check is needed (K = 0).
                        Dim k = Function(rpm As Single) Ui.Run(Function()
                                                                   M.Combo14.SelectedIndex = 5 : M.Combo10.SelectedIndex = 1
                                                                   F.PileCapacityForm.Check9.Checked = True
                                                                   MomentTable(1, 136) = rpm
                                                                   Ui.Answering(Sub() Ui.Press(M.Command1))
                                                                   MomentTable(1, 136) = 0
                                                                   Return M.TextBox1.Text
                                                               End Function)
                        Assert.Equal("K:0.0", k(1500))
                        ' Two machine masses on the cap and the pile concrete chosen (B20): the report's
                        ' figures are finite and its amplitude ah changes with the speed and the pile
                        ' length (the demo keeps it to 5 m).
                        Dim ah = Function(rpm As Single, len As String) Ui.Run(Function()
                                                                                   M.Text2(10).Text = "1.2/1.7/" & len : M.Combo11.SelectedIndex = 7
                                                                                   MomentTable(1, 141) = 6 : MomentTable(1, 144) = 0.5 : MomentTable(1, 145) = 3 : MomentTable(1, 147) = 0.4 : MomentTable(1, 148) = 0.8
                                                                                   Dim kText = k(rpm)
                                                                                   Assert.NotEqual("K:100.0", kText)
                                                                                   For j = 141 To 148 : MomentTable(1, j) = 0 : Next
                                                                                   Dim rep = Field(Of String)("sgrup")
                                                                                   Assert.DoesNotContain("NaN", rep)
                                                                                   Assert.DoesNotContain("Infinity", rep)
                                                                                   Assert.Contains("Eb = 27500004кПа", rep)
                                                                                   ' Formula (36) by hand from the report's own figures, Tb in kN against Kx in kN/m.
                                                                                   Dim fig = Function(line As String) Val(Split(Split(Split(rep, vbCrLf & line)(1), vbCrLf)(0), " = ").Last())
                                                                                   Dim r = fig("Частота вращения машины w") / fig("Yx"), sx = fig("Sx")
                                                                                   Dim byHand = fig("Значение Ty") * 9.80665 / fig("Kx,red") * 1000 * Math.Sqrt((fig("По формуле (37) W1") ^ 2 + 4 * sx ^ 2 * r ^ 2 * fig("По формуле (38) W2") ^ 2) / (fig("T1") ^ 2 + 4 * sx ^ 2 * r ^ 2 * fig("T2") ^ 2))
                                                                                   Dim shown = fig("ah = Tb/Kx")
                                                                                   Assert.True(Math.Abs(shown / byHand - 1) < 0.01, shown & " " & byHand)
                                                                                   Assert.True(Math.Abs(Val(kText.Substring(2).Replace(",", ".")) - shown / fig("По таблице (5)")) < 0.011, kText & " " & shown)
                                                                                   Return shown
                                                                               End Function)
                        Dim a = ah(600, "5")
                        Assert.True(a > 0 AndAlso a < 1, a.ToString())
                        Assert.NotEqual(a, ah(600, "4.5"))
                        Assert.NotEqual(a, ah(800, "5"))
                        ' The cost report goes to Form3 and its file; without boreholes the cost fails.
                        Ui.Run(Sub()
                                   M.Combo14.SelectedIndex = 0 : M.Combo10.SelectedIndex = 0 : F.PileCapacityForm.Check9.Checked = False : M.Combo11.SelectedIndex = -1
                                   M.Check1.Checked = True
                                   IO.File.Delete(M.Text14.Text & "sysrostvc.rrr")
                                   Handler(M, "CalculateFoundationCost")
                                   M.Check1.Checked = False
                               End Sub)
                        Assert.True(Ui.Run(Function() F.Form3.Visible))
                        ' (Mono's RichTextBox writes the Cyrillic of the report as "?", so only the file is checked.)
                        Assert.True(Ui.Run(Function() IO.File.Exists(M.Text14.Text & "sysrostvc.rrr")))
                        ' A report that can't be saved (no such folder) meets the routine's own message.
                        Dim saySave = Ui.Answering(Sub()
                                                       Dim keep = M.Text14.Text
                                                       M.Text14.Text = IO.Path.Combine(IO.Path.GetTempPath(), "no_such_dir") & "/"
                                                       M.Check1.Checked = True
                                                       Try
                                                           Handler(M, "CalculateFoundationCost")
                                                       Finally
                                                           M.Check1.Checked = False : M.Text14.Text = keep
                                                       End Try
                                                   End Sub)
                        Assert.Contains(saySave, Function(s) s.Contains("Ошибка сохранения отчета по расчету стоимости."))
                        ' The cost (nkif 39) with the prices changed in between: leader holes of driven piles
                        ' take the rate of the soils' leader-hole category (1), not of their bored category
                        ' (0); with the backfill of dug soil in a pit too shallow to give it, nothing is
                        ' hauled; and with the haul off nothing is hauled either.
                        Dim base1(16, 5) As Short, base2(165) As Integer, driven, leader As Boolean, concrete As Integer
                        Ui.Run(Sub()
                                   Array.Copy(ibaza1, base1, ibaza1.Length) : Array.Copy(ibaza2, base2, ibaza2.Length)
                                   driven = M.DrivenPileItem.Checked : leader = F.PileCapacityForm.MenuItem10.Checked : concrete = M.Combo1.SelectedIndex
                                   ' B20: the cap's concrete price is slot 91.
                                   M.Combo1.SelectedIndex = 7
                                   M.DrivenPileItem.Checked = True : F.PileCapacityForm.MenuItem10.Checked = True
                                   For t = 1 To 2 : ibaza1(t, 3) = 0 : ibaza1(t, 5) = 1 : Next
                               End Sub)
                        Dim price = Function(slot As Integer, add As Integer) Ui.Run(Function()
                                                                                         ibaza2(slot) += add
                                                                                         Handler(M, "CalculateFoundationCost")
                                                                                         Return nkif(M.PileGrid.Row, 39)
                                                                                     End Function)
                        Try
                            ' Pile side 0.3 m less the 50 mm of MenuItem12: size class 0 of the category-1
                            ' rates 142-144.
                            Dim c0 = price(142, 0)
                            Dim c1 = price(142, 100000)
                            Assert.True(c1 > c0, c0 & " " & c1)
                            ' Pit 0.7 m deep (borehole top 149.0) and the backfill of dug soil (112); the haul
                            ' rate (84 + 113) then costs nothing.
                            Ui.Run(Sub()
                                       F.BoreholeForm.BoreholeGrid.TextMatrix(1, 1) = "149.0"
                                       ibaza2(112) = 1 : ibaza2(113) = 0
                                   End Sub)
                            c0 = price(84, 0)
                            Assert.Equal(c0, price(84, 100000))
                            ' The haul off (113 = -1): nothing is charged at 84 - 1, the slot below the haul rates.
                            Ui.Run(Sub()
                                       F.BoreholeForm.BoreholeGrid.TextMatrix(1, 1) = "150.5"
                                       ibaza2(113) = -1
                                   End Sub)
                            c0 = price(83, 0)
                            Assert.Equal(c0, price(83, 100000))
                        Finally
                            Ui.Run(Sub()
                                       Array.Copy(base1, ibaza1, ibaza1.Length) : Array.Copy(base2, ibaza2, ibaza2.Length)
                                       M.DrivenPileItem.Checked = driven : F.PileCapacityForm.MenuItem10.Checked = leader : M.Combo1.SelectedIndex = concrete
                                       F.BoreholeForm.BoreholeGrid.TextMatrix(1, 1) = "150.5"
                                   End Sub)
                        End Try
                        Ui.Run(Sub()
                                   F.BoreholeForm.BoreholeGrid.Rows = 2
                                   Handler(M, "CalculateFoundationCost")
                               End Sub)
                        Assert.Equal("C: ОШИБКА !", Ui.Run(Function() M._Text71_2.Text))
                    End Sub)
    End Sub
End Class

''' <summary>
''' Job 11: the settlement of the cap: ossad asks the settlement module (here the test answers its
''' request file as the module does under Astra Linux) and the report goes to the settlement
''' program (003) through the clipboard.
''' </summary>
Public Class SettlementHandOverTests
    <Fact>
    Public Sub TheRequestOfOssadGoesToTheSettlementProgramThroughTheClipboard()
        Ui.PassKeyChecks()
        WithProject(Sub()
                        Dim module_ As Windows.Forms.Timer = Nothing
                        Dim held As New List(Of Integer)
                        Try
                            ' The settlement program started at load runs unregistered, which the report
                            ' refuses (the check in force): the test ends it, and without it the code asks
                            ' to start it.
                            EndSettlementProgram()
                            ' (A calculation before it without the Astra path may have left the cap without a
                            ' settlement and its menu disabled.)
                            Dim said = Ui.Answering(Sub()
                                                        M.erfeh1.Enabled = True : M.Label52.BackColor = Color.White
                                                        Ui.Press(M.erfeh(3))
                                                    End Sub, "No")
                            Assert.Contains(said, Function(s) s.Contains("Запустить программу ?"))
                            Ui.Run(Sub()
                                       SetField("_osState", CShort(1))
                                       M.m_astra.Checked = True
                                       module_ = New Windows.Forms.Timer With {.Interval = 100}
                                       AddHandler module_.Tick, Sub()
                                                                    If IO.File.Exists(stempdir_ & "astra_os") Then
                                                                        IO.File.Delete(stempdir_ & "astra_os")
                                                                        IO.File.WriteAllText(stempdir_ & "os_tr_xxx", "12.5|0.001|0.002|1.9|0|0|0|0|0|0|0|0|0" & vbCrLf)
                                                                    End If
                                                                End Sub
                                       module_.Start()
                                       ' The settlement program runs, registered (its two named mutexes).
                                       held.Add(CreateMutex(0, 1, "ZENMETRO-OS_"))
                                       held.Add(CreateMutex(0, 1, "ZENMETRO-OS_ok"))
                                   End Sub)
                            said = Ui.Answering(Sub()
                                                    M.erfeh1.Enabled = True
                                                    Ui.Press(M.erfeh(3))
                                                End Sub)
                            ' The code keeps its handles of the two names open; they go with the test.
                            Ui.Run(Sub()
                                       held.Add(mutexvalue)
                                       held.Add(mutexvalue - 1)
                                   End Sub)
                            Assert.Contains(said, Function(s) s.Contains("буфер обмена"))
                            Dim request = Ui.Run(Function() F.SoilWeightForm.Text10.Text)
                            Assert.StartsWith("SV_004 ", request)
                            ' What 003's m_astra_ros_Click takes: "2_" and the data after it.
                            Dim clip = Ui.Run(Function() My.Computer.Clipboard.GetText())
                            Assert.Equal("2_", clip.Substring(0, 2))
                            Assert.Equal(request, clip.Substring(2))
                        Finally
                            Ui.Run(Sub()
                                       If module_ IsNot Nothing Then module_.Stop()
                                       For Each h In held : CloseHandle(h) : Next
                                       SetField("_osState", CShort(0))
                                       M.m_astra.Checked = False
                                   End Sub)
                        End Try
                    End Sub)
    End Sub
End Class

''' <summary>
''' "Куст" takes the settlement from the module (started again by the modules item,
''' Astra path), with the load factor the menu shows, and colours it by the window's limit.
''' </summary>
Public Class SettlementFactorAndLimitTests
    Private Shared Function Kust() As String
        Ui.Answering(Sub() Ui.Press(M.Command1))
        Return Ui.Run(Function() M.Label49.Text)
    End Function

    ' The module's run of SettlementTests, with Yч typed in the borehole window.
    Private Shared Sub WithModule(a As Action)
        SettlementGroup.SettlementTests.WithModule(Sub()
                                                       Ui.Run(Sub() F.BoreholeForm.Text8.Text = "1.9")
                                                       a()
                                                   End Sub)
    End Sub

    <Fact>
    Public Sub TheSettlementTakesTheFactorOfTheMenuAlsoAfterOpeningAProject()
        WithModule(Sub() InFolder("kpr_open", Sub(dir)
                        Dim keep = Ui.Run(Function() M.KprMenuItem.Text)
                        Try
                            Ui.Answering(Sub() Ui.Press(M.KprMenuItem), "1.15")
                            Dim s115 = Kust()
                            Assert.StartsWith("Осадка: ", s115)
                            Ui.Answering(Sub()
                                             SetField("_pendingFilter", IO.Path.Combine(dir, "p.sva$"))
                                             Ui.Press(M.FilterMenuItem)
                                             Ui.Press(M.KprMenuItem)
                                         End Sub, "1.3")
                            Assert.NotEqual(s115, Kust())
                            ' The project opened back shows 1.15 in the menu again.
                            Ui.Answering(Sub() Ui.Press(M.OfFirstMenuItem))
                            Assert.StartsWith("1.15 - ", Ui.Run(Function() M.KprMenuItem.Text))
                            Assert.Equal(s115, Kust())
                        Finally
                            Ui.Run(Sub() M.KprMenuItem.Text = keep)
                        End Try
                    End Sub))
    End Sub

    <Fact>
    Public Sub TheColourOfTheSettlementFollowsTheLimitTypedInMillimetres()
        WithModule(Sub()
                        Dim keep = Ui.Run(Function() F.os.Text3.Text)
                        Dim colour = Function(limit As String)
                                         Ui.Answering(Sub()
                                                          Ui.Press(M._erfeh_1)
                                                          F.os.Text3.Text = limit
                                                          F.os.Command4.PerformClick()
                                                          F.os.Close()
                                                      End Sub)
                                         Kust()
                                         Return Ui.Run(Function() M.Label49.BackColor.ToArgb())
                                     End Function
                        Try
                            ' Some 19 mm: green under the window's own limit, red over 15 mm.
                            Assert.Equal(&HFF80FF80, colour(keep))
                            Assert.Equal(Color.Red.ToArgb(), colour("15"))
                        Finally
                            Ui.Run(Sub() F.os.Text3.Text = keep)
                        End Try
                    End Sub)
    End Sub
End Class

''' <summary>Job 12: the loads button opens the wall loads for a retaining wall.</summary>
Public Class LoadCombinationsTests
    <Fact>
    Public Sub ForAWallTheLoadsButtonOpensTheWallLoadsInsteadOfKombi()
        WithProject(Sub()
                        Ui.Answering(Sub()
                                         M.Combo14.SelectedIndex = 1
                                         Ui.Press(M.Command31)
                                     End Sub)
                        Assert.True(Ui.Run(Function() F.Form1_.Visible AndAlso Not F.kombi.Visible))
                    End Sub)
    End Sub
End Class

''' <summary>Job 13: the load table for AutoCAD (rloads.lsp).</summary>
Public Class AutocadLoadTableTests
    <Fact>
    Public Sub TheLoadTableOfAllCapsIsWrittenAsLispAndCopiedToTheCommonFolder()
        WithProject(Sub()
                        Dim f = Ui.Run(Function() stempdir_ & "rloads.lsp")
                        Dim common = Ui.Run(Function() stempdir_common & "rloads.lsp")
                        IO.File.Delete(f)
                        Dim said = Ui.Answering(Sub() Ui.Press(M.nagru), "Yes", "No", "No")
                        Assert.Contains(said, Function(s) s.Contains("сгенерирован успешно"))
                        Assert.DoesNotContain(said, Function(s) s.Contains("Ошибка"))
                        Dim lisp = IO.File.ReadAllText(f)
                        Assert.Contains("""Ф1""", lisp)
                        Assert.Contains("""Ф2""", lisp)
                        Assert.Contains("""100""", lisp)
                        Assert.Equal(lisp, IO.File.ReadAllText(common))
                        ' Cancel writes nothing.
                        IO.File.Delete(f)
                        Ui.Answering(Sub() Ui.Press(M.nagru), "Cancel")
                        Assert.False(IO.File.Exists(f))
                    End Sub)
    End Sub
End Class

''' <summary>Job 15: stopping a calculation over all caps.</summary>
Public Class StopCalculationTests
    <Fact>
    Public Sub StopEndsTheSelectionOfAllCapsAfterTheCapUnderWay()
        WithProject(Sub()
                        ' Both caps have no pile size, so each selection fails with a message;
                        ' stop is pressed while the first message is open.
                        Dim said = Ui.Answering(Sub()
                                                    M.Text2(3).Text = ""
                                                    Handler(M, "prisvoenie")
                                                    sros(2, 7) = ""
                                                    Dim t As New Windows.Forms.Timer With {.Interval = 50}
                                                    AddHandler t.Tick, Sub()
                                                                           t.Stop()
                                                                           M.Stop_1_Click(M.StopCalculationItem, EventArgs.Empty)
                                                                       End Sub
                                                    t.Start()
                                                    ' "Подбор всех кустов" is hidden by its designer, and the stop item is enabled only by the
                                                    ' reinforcement run (locking): no user presses either.
                                                    Handler(M, "Command46_Click", M.Command46(1), EventArgs.Empty)
                                                End Sub)
                        Assert.Equal(1, said.Where(Function(s) s.Contains("Задайте размер сечения сваи")).Count())
                        Assert.Contains(said, Function(s) s.Contains("Не подобран куст для ростверков: Ф1") AndAlso Not s.Contains("Ф2"))
                        Assert.Equal({"РАСЧЕТ БУДЕТ ОСТАНОВЛЕН...", "False"}, Ui.Run(Function() {M.StopCalculationItem.Text, CStr(M.StopCalculationItem.Enabled)}))
                    End Sub)
    End Sub
End Class

''' <summary>Job 16: the calculation options of the menus.</summary>
Public Class CalculationOptionsTests
    <Fact>
    Public Sub TheOptionsSwitchAndTheValuesGoIntoTheirCaptions()
        WithProject(Sub()
                        Dim keep = Ui.Run(Function() New Object() {M.m_anker.Checked, M.IndirectReinforcementItem.Checked, M.CheckedMenuItem.Checked, M.KprMenuItem.Text, M.MksewjiMenuItem.Text, M.MksewjiMenuItem1.Text, M.RfweMenuItem.Checked, M.DetailMenuItem.Checked, M.FileMenuArray(1).Checked})
                        Try
                            Ui.Run(Sub()
                                       M.m_anker.Checked = True : Ui.Press(M.m_anker)
                                       Assert.True(Not M.m_anker.Checked AndAlso M.Label37(1).Visible)
                                       M.IndirectReinforcementItem.Checked = False : Ui.Press(M.IndirectReinforcementItem)
                                       Assert.True(M.IndirectReinforcementItem.Checked AndAlso M.Text2(45).Visible AndAlso M.Label38.Visible)
                                       Dim z = M.CheckedMenuItem.Checked : Ui.Press(M.CheckedMenuItem)
                                       Assert.NotEqual(z, M.CheckedMenuItem.Checked)
                                       Ui.Press(M.FileMenuArray(1))
                                       Assert.NotEqual(CBool(keep(8)), M.FileMenuArray(1).Checked)
                                       ' The design code menu (СП) is hidden by its designer: no user presses its items.
                                       Handler(M, "m_sp1_Click", M.SpecialMenuArray(1), EventArgs.Empty)
                                       Assert.True(M.SpMenuItem.Text = "СП52" AndAlso Not M.SpecialMenuArray(0).Checked)
                                       Handler(M, "m_sp1_Click", M.SpecialMenuArray(0), EventArgs.Empty)
                                       Assert.Equal("СП63", M.SpMenuItem.Text)
                                       M.RfweMenuItem.Checked = False : M.DetailMenuItem.Checked = False : Ui.Press(M.RfweMenuItem)
                                       Assert.True(M.RfweMenuItem.Checked AndAlso M.DetailMenuItem.Checked)
                                   End Sub)
                            ' Typed values, a comma for the point; a coefficient below 1 is refused, above 1.4 warned of.
                            Ui.Answering(Sub() Ui.Press(M.KprMenuItem), "1,2")
                            Assert.StartsWith("1.2 - ", Ui.Run(Function() M.KprMenuItem.Text))
                            Ui.Answering(Sub() Ui.Press(M.KprMenuItem), "0.5")
                            Assert.StartsWith("1.2 - ", Ui.Run(Function() M.KprMenuItem.Text))
                            Assert.Contains(Ui.Answering(Sub() Ui.Press(M.KprMenuItem), "1.6"), Function(s) s.Contains("очень большой"))
                            Ui.Answering(Sub() Ui.Press(M.MksewjiMenuItem), "0,25")
                            Ui.Answering(Sub() Ui.Press(M.MksewjiMenuItem1), "0,35")
                            Assert.Equal({"0.25 (мм) - Допустимая ширина продолжительного раскрытия", "0.35 (мм) - Допустимая ширина непродолжительного раскрытия"}, Ui.Run(Function() {M.MksewjiMenuItem.Text, M.MksewjiMenuItem1.Text}))
                            ' Reloading the reinforcement module, which is not here: the code's own message.
                            Assert.Contains(Ui.Answering(Sub() Ui.Press(M.FileMenuArray(6)), "Yes"), Function(s) s.Contains("Модуль расчета армирования успешно"))
                        Finally
                            Ui.Run(Sub()
                                       M.m_anker.Checked = CBool(keep(0)) : M.Label37(1).Visible = Not M.m_anker.Checked
                                       If M.IndirectReinforcementItem.Checked <> CBool(keep(1)) Then Handler(M, "kkkaaa_Click")
                                       M.CheckedMenuItem.Checked = CBool(keep(2))
                                       M.KprMenuItem.Text = CStr(keep(3)) : M.MksewjiMenuItem.Text = CStr(keep(4)) : M.MksewjiMenuItem1.Text = CStr(keep(5))
                                       M.RfweMenuItem.Checked = CBool(keep(6)) : M.DetailMenuItem.Checked = CBool(keep(7)) : M.FileMenuArray(1).Checked = CBool(keep(8))
                                   End Sub)
                        End Try
                    End Sub)
    End Sub
End Class

''' <summary>The backup copies of the project (Файл → Резервные копии).</summary>
Public Class SaveSlotsTests
    <Fact>
    Public Sub TheCountOfCopiesIsSetAndACopyIsOpenedInPlaceOfTheProject()
        WithProject(Sub() InFolder("opt_slots", Sub(dir)
                        Dim sva = IO.Path.Combine(dir, "p.sva")
                        Dim keep = Ui.Run(Function() M.rezrv.Text)
                        Try
                            Ui.Answering(Sub() Ui.Press(M.rezrv), "3")
                            Assert.StartsWith("3 - ", Ui.Run(Function() M.rezrv.Text))
                            Ui.Answering(Sub() Ui.Press(M.rezrv), "12")
                            Assert.StartsWith("9 - ", Ui.Run(Function() M.rezrv.Text))
                            Ui.Answering(Sub() Ui.Press(M.rezrv), "0")
                            Assert.StartsWith("0 - ", Ui.Run(Function() M.rezrv.Text))
                            ' A path that can't be opened is met by the code's message once, and the save returns;
                            ' a save that does not is freed by making its folder, so the test fails instead of hanging.
                            Dim bad = IO.Path.Combine(dir, "no_such_folder", "p.sva")
                            Dim save = Threading.Tasks.Task.Run(Function() Ui.Answering(Sub()
                                                                                          SetField("_pendingFilter", bad)
                                                                                          Ui.Press(M.FilterMenuItem)
                                                                                      End Sub))
                            Dim ended = save.Wait(20000)
                            If Not ended Then IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(bad)) : save.Wait()
                            Assert.True(ended, "the save to " & bad & " did not return")
                            Assert.Contains("Ошибка записи файла", Assert.Single(save.Result))
                            Assert.Empty(Ui.Errors)
                            ' The project saved with X = 1.5 becomes copy 2; then X is changed.
                            Ui.Answering(Sub()
                                             SetField("_pendingFilter", sva)
                                             Ui.Press(M.FilterMenuItem)
                                             IO.File.Copy(sva, IO.Path.Combine(dir, "p.sv2"), True)
                                             M.Text2(6).Text = "1.2"
                                         End Sub)
                            Ui.Run(Sub() Handler(M, "m_save_rezerv_DropDownOpening", M.m_save_rezerv, EventArgs.Empty))
                            Assert.True(Ui.Run(Function() M.m_save_r2.Enabled AndAlso Not M.m_save_r1.Enabled AndAlso M.m_save_r2.Text.StartsWith("Копия 2 (")))
                            Dim said = Ui.Answering(Sub() Ui.Press(M.m_save_r2), "Yes")
                            Assert.Contains(said, Function(s) s.Contains("Загрузить резервную копию"))
                            Assert.Equal("1.5", Ui.Run(Function() M.Text2(6).Text))
                            Assert.Equal(sva, Ui.Run(Function() Field(Of String)("_pendingFilter")))
                        Finally
                            Ui.Run(Sub() M.rezrv.Text = keep)
                        End Try
                    End Sub))
    End Sub
End Class

''' <summary>The karst items open and drive the karst form.</summary>
Public Class KarstTests
    <Fact>
    Public Sub TheKarstFormSetsTheDiameterAndTheVariantsAndGivesTheWindowBack()
        WithProject(Sub()
                        Dim keep = Ui.Run(Function() New Object() {M.m_karst_d.Text, M.m_karst.Checked, skarst})
                        Try
                            Ui.Run(Sub() Ui.Press(M.m_karst_d))
                            Assert.True(Ui.WaitFor(Function() F.karst.Visible AndAlso Not M.Enabled))
                            Assert.True(Ui.WaitFor(Function() F.karst.DiameterTextBox.Text = "2.0"))
                            ' Closing without a variant is refused by the form's own message.
                            Dim said = Ui.Answering(Sub()
                                                        F.karst.Button11.PerformClick()
                                                        F.karst.Close()
                                                    End Sub)
                            Assert.Contains(said, Function(s) s.Contains("Не выбран вариант"))
                            Assert.True(Ui.Run(Function() F.karst.Visible))
                            Ui.Run(Sub()
                                       F.karst.DiameterTextBox.Text = "3,5"
                                       F.karst.CenterCheck.Checked = True
                                       F.karst.Close()
                                   End Sub)
                            Assert.StartsWith("3.5 - ", Ui.Run(Function() M.m_karst_d.Text))
                            Assert.Equal("000050000", Ui.Run(Function() skarst))
                            Assert.True(Ui.Run(Function() M.Enabled AndAlso Not F.karst.Visible))
                            Assert.True(Ui.WaitFor(Function() Timer18Index = 0))
                            ' The option turned on opens the form; turned off it does not.
                            Ui.Run(Sub() M.m_karst.Checked = False)
                            Ui.Run(Sub() Ui.Press(M.m_karst))
                            Assert.True(Ui.WaitFor(Function() M.m_karst.Checked AndAlso F.karst.Visible))
                            Ui.Run(Sub() F.karst.Close())
                            Ui.Run(Sub() Ui.Press(M.m_karst))
                            Assert.True(Ui.Run(Function() Not M.m_karst.Checked AndAlso Not F.karst.Visible AndAlso M.Enabled))
                        Finally
                            Ui.Run(Sub()
                                       M.m_karst_d.Text = CStr(keep(0)) : M.m_karst.Checked = CBool(keep(1)) : skarst = CStr(keep(2))
                                   End Sub)
                        End Try
                    End Sub)
    End Sub
End Class

''' <summary>The key menu and the work folders; the program stays unregistered.</summary>
Public Class KeyAndFoldersTests
    <Fact>
    Public Sub TheKeyItemsShowTheProgramsOwnKeyEntryAndLeaveTheDemoMode()
        Ui.WaitFor(Function() kaktiv = 1)
        Dim m = Ui.MainWindow
        Try
            Dim said = Ui.Answering(Sub() Ui.Press(m.m_kl_loc), "No")
            Assert.Contains(said, Function(s) s.Contains("ответный локальный ключ"))
            Assert.False(Ui.Run(Function() m.Frame8.Visible))
            said = Ui.Answering(Sub() Ui.Press(m.m_kl_reg), "Yes")
            Assert.Contains(said, Function(s) s.Contains("ответный интернет-ключ"))
            Assert.True(Ui.Run(Function() m.Frame8.Visible AndAlso DvvValue = 0))
            Assert.Contains(Ui.Answering(Sub() Ui.Press(m.m_info_lic)), Function(s) s.Contains("демонстрационной версией"))
            ' The work folders are there to open; nothing registers the program.
            Ui.Run(Sub()
                       Ui.Press(m.m_papka) : Ui.Press(m.m_papka1) : Ui.Press(m.m_kl_dir)
                   End Sub)
            Assert.True(IO.Directory.Exists(Ui.Run(Function() stempdir_common)))
            Assert.NotEqual(Ui.Run(Function() stempdir_common), Ui.Run(Function() stempdir_))
            Assert.True(Ui.Run(Function() m.KeyMenuItem.Available))
        Finally
            Ui.Run(Sub() m.Frame8.Visible = False)
        End Try
    End Sub
End Class

''' <summary>The option items and buttons of the main window.</summary>
Public Class MainWindowItemsTests
    <Fact>
    Public Sub TheOptionItemsAndButtonsDoWhatTheirCaptionsSay()
        WithProject(Sub()
                        Dim keep = Ui.Run(Function() New Object() {M.m_jestk.Checked, M.chistizgib.Checked, M.m_color.Checked, Field(Of Boolean)("b_color_inetrface"), M.BackColor})
                        Try
                            Ui.Run(Sub()
                                       M.m_jestk.Checked = True : M.m_q_sp63.Checked = True
                                       Ui.Press(M.m_jestk)
                                       Assert.True(Not M.m_jestk.Checked AndAlso M.DopMenuItem.Image Is M.m_neviden.Image)
                                       Ui.Press(M.m_jestk)
                                       Assert.True(M.m_jestk.Checked AndAlso M.DopMenuItem.Image Is Nothing)
                                       ' chistizgib is hidden by its designer: no user presses it.
                                       Dim c = M.chistizgib.Checked : M.chistizgib.PerformClick()
                                       Assert.NotEqual(c, M.chistizgib.Checked)
                                       Ui.Press(M.m_color)
                                       Assert.True(M.m_color.Checked AndAlso M.BackColor <> SystemColors.Control)
                                       Ui.Press(M.m_color)
                                       Assert.True(Not M.m_color.Checked AndAlso M.BackColor = SystemColors.Control)
                                   End Sub)
                            ' Button2: the table of the coefficients of all caps.
                            Ui.Answering(Sub() Ui.Press(M.Button2))
                            Assert.True(Ui.Run(Function() F.koef_table.Visible AndAlso F.koef_table.dgv1.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow) = 2))
                            Assert.Equal({"Ф1", "Ф2"}, Ui.Run(Function() {CStr(F.koef_table.dgv1(0, 0).Value), CStr(F.koef_table.dgv1(0, 1).Value)}))
                            Ui.Run(Sub() F.koef_table.Close())
                            ' Button3: the test flags of the cap; a wrong entry is met by a message.
                            Ui.Answering(Sub() Ui.Press(M.Button3), "111001")
                            Assert.Equal("111001", Ui.Run(Function() sros(1, 155)))
                            Assert.Contains(Ui.Answering(Sub() Ui.Press(M.Button3), "12"), Function(s) s.Contains("шесть знаков"))
                            ' Editor: the results in the report window.
                            Ui.Run(Sub()
                                       M.HelpText.Text = "результат"
                                       Ui.Press(M.Command48(0))
                                   End Sub)
                            Assert.True(Ui.Run(Function() F.Form3.Visible AndAlso F.Form3.RichTextBox1.Text = "результат"))
                        Finally
                            Ui.Run(Sub()
                                       M.m_jestk.Checked = CBool(keep(0)) : M.chistizgib.Checked = CBool(keep(1))
                                       M.m_color.Checked = CBool(keep(2)) : SetField("b_color_inetrface", CBool(keep(3))) : M.BackColor = CType(keep(4), Color)
                                       sros(1, 155) = ""
                                   End Sub)
                        End Try
                    End Sub)
    End Sub
End Class

End Namespace
