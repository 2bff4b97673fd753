Imports System.Collections.Generic
Imports System.Linq
Imports rennolix.Tests.MainWindowGroup.OptionsProject
Imports rennolix.Tests.BoreholeGroup

Namespace WallVibrationFilesGroup

' On the small project of OptionsProject: the wall loads handed to the main window, the vibration
' of a machine foundation, the open of a file that is no project, the rotating backups and the
' work-folder items.
Public Class WallVibrationFilesTests

    ' Ф1 as a retaining wall along X: typed into the wall window opened by "Нагрузки", calculated,
    ' the window closed; returns the loads kombi then holds (N, M, Q).
    Private Shared Function HandedLoads(mirrored As Boolean) As String()
        Dim said = Ui.Answering(Sub()
                                    M.Combo14.SelectedIndex = 1
                                    Ui.Press(M.Command31)
                                    Dim w = F.Form1_
                                    w.Check1.Checked = False : w.Check3.Checked = False
                                    ' As RetainingWallTests' wall: N = 16.77 t per metre.
                                    Dim boxes() As Short = {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 11, 25, 26, 27, 28, 29}
                                    Dim values = {"0.4", "3", "0.5", "2.5", "0.6", "1", "", "1.5", "3", "1.8", "28", "1.9", "30", "0", "0", "0"}
                                    For i = 0 To boxes.Length - 1
                                        w.InputBoxes(boxes(i)).Text = values(i)
                                    Next
                                    Ui.Press(w.Command3)
                                    If w.Check2.Checked <> mirrored Then Ui.Press(w.Check2)
                                    F.kombi.MS1.TextMatrix(1, 3) = ""
                                    w.Close()
                                End Sub)
        Assert.Empty(said)
        Assert.True(Ui.WaitFor(Function() F.kombi.MS1.TextMatrix(1, 3) <> ""))
        Return Ui.Run(Function() {F.kombi.MS1.TextMatrix(1, 1), F.kombi.MS1.TextMatrix(1, 3), F.kombi.MS1.TextMatrix(1, 5)})
    End Function

    <Fact>
    Public Sub MirroredWallLoadsReachTheMainWindowWithTheOppositeMomentAndShear()
        WithProject(Sub()
                        Dim plain = HandedLoads(False)
                        Dim mirrored = HandedLoads(True)
                        Assert.Equal("16.77", plain(0))
                        Assert.True(Val(plain(1)) > 0 And Val(plain(2)) > 0, String.Join(" ", plain))
                        Assert.Equal({plain(0), "-" & plain(1), "-" & plain(2)}, mirrored)
                    End Sub)
    End Sub

    ' The machine's data (600 rpm, vibration along Y, one mass of 2 t) as an opened project holds
    ' it in MomentTable; "Куст" with the capacity by soil checks the vibration with A0, B0, C0.
    ' The cluster's calculation lies behind the key checks.
    <Fact>
    Public Sub TheVibrationOfAMachineFoundationGivesItsFigures()
        Ui.PassKeyChecks()
        WithProject(Sub()
                        ' The settlement module started at load answers through the work folder.
                        Dim astra = Ui.Run(Function() M.m_astra.Checked)
                        Dim said = Ui.Answering(Sub()
                                                    M.m_astra.Checked = True
                                                    M.Combo14.SelectedIndex = 5 : M.Combo10.SelectedIndex = 1
                                                    F.PileCapacityForm.Check9.Checked = True
                                                    MomentTable(1, 136) = 600 : MomentTable(1, 139) = 0
                                                    MomentTable(1, 141) = 2 : MomentTable(1, 144) = 0.5
                                                    Ui.Press(M.Command1)
                                                    For j = 136 To 160 : MomentTable(1, j) = 0 : Next
                                                    M.m_astra.Checked = astra
                                                End Sub)
                        Assert.DoesNotContain(said, Function(s) s.Contains("Ошибка"))
                        Dim report = Ui.Run(Function() Field(Of String)("sgrup"))
                        Dim a0 = Val(report.Substring(report.IndexOf("A0 = ") + 5))
                        Assert.True(a0 >= 2.441 And a0 < 72.1, report)
                        Dim k = Ui.Run(Function() M.TextBox1.Text)
                        Assert.True(k.StartsWith("K:") AndAlso Val(k.Substring(2).Replace(",", ".")) > 0, k)
                    End Sub)
    End Sub

    ' A file that is no project is refused and leaves the project's name: the next save writes the
    ' project, not that file; the first copy of the session goes to .sv1, .sv0 keeps the day's first
    ' state.
    <Fact>
    Public Sub ARefusedFileKeepsTheProjectsNameAndTheBackupsRotateFromSlotOne()
        WithProject(Sub() InFolder("wvf_open", Sub(dir)
                        Dim p = IO.Path.Combine(dir, "p.sva"), bad = IO.Path.Combine(dir, "bad.sva")
                        Dim save = Sub(pile As String)
                                       Ui.Answering(Sub()
                                                        M.Text2(3).Text = pile
                                                        Ui.Press(M.FilterMenuItem)
                                                    End Sub)
                                       Threading.Thread.Sleep(20)
                                   End Sub
                        Ui.Run(Sub()
                                   SetField("_pendingFilter", p) : SetField("sf2", "p.sva")
                                   M.Text = "Zenmetro - Ростверк ( " & p & " )"
                                   SetField("irezerv", CShort(0))
                               End Sub)
                        save("0.3") : save("0.35") : save("0.4")
                        IO.File.WriteAllText(bad, "garbled")
                        Dim said = Ui.Answering(Sub()
                                                    Choose(M.getfileOpen, bad)
                                                    Ui.Press(M.OfFirstMenuItem)
                                                End Sub)
                        Assert.Contains(said, Function(s) s.Contains("не является файлом проекта"))
                        Assert.Equal(p, Ui.Run(Function() Field(Of String)("_pendingFilter")))
                        Assert.Equal("Zenmetro - Ростверк ( " & p & " )", Ui.Run(Function() M.Text))
                        save("0.45")
                        Assert.Equal("garbled", IO.File.ReadAllText(bad))
                        Dim pileOf = Function(f As String) IO.File.ReadLines(IO.Path.Combine(dir, f)).ElementAt(4)
                        Assert.Equal("""0.45""", pileOf("p.sva"))
                        Assert.Equal("""0.3""", pileOf("p.sv0"))
                        Assert.Equal("""0.35""", pileOf("p.sv1"))
                        Assert.Equal("""0.4""", pileOf("p.sv2"))
                    End Sub))
    End Sub

    ' The program's work folder (m_papka) goes to explorer.exe beside the program.
    <Fact>
    Public Sub TheWorkFolderItemHandsTheFolderToTheFileManager()
        Steps.Ready()
        Dim dir = Ui.Run(Function() stempdir_)
        Dim before = New HashSet(Of Integer)(Process.GetProcesses().Select(Function(x) x.Id))
        Ui.Run(Sub() Ui.Press(M.m_papka))
        Dim pid = 0
        Assert.True(Ui.WaitFor(Function()
                                   For Each x In Process.GetProcesses()
                                       If before.Contains(x.Id) Then Continue For
                                       Dim cmd = ""
                                       Try
                                           cmd = IO.File.ReadAllText("/proc/" & x.Id & "/cmdline").Replace(ChrW(0), " ")
                                       Catch ex As IO.IOException
                                       End Try
                                       If cmd.Contains("explorer.exe") And cmd.Contains(dir) Then pid = x.Id : Return True
                                   Next
                                   Return False
                               End Function), "no explorer.exe " & dir)
        Try
            Process.GetProcessById(pid).Kill()
        Catch ex As ArgumentException
        End Try
    End Sub
End Class
End Namespace
