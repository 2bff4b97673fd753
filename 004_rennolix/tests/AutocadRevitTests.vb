Imports System.Linq
Imports Autodesk.Revit.DB
Imports rennolix.Tests.ActualMarksGroup
Imports rennolix.Tests.RevitExportGroup
Namespace AutocadRevitGroup

''' <summary>
''' The main window's ways to AutoCAD and Revit on the small project of CapsProject: the Revit
''' plug-in from the program's folder, the anchor base of "+", the drawing constructor's rsm.lsp
''' by Button1 and by fact_m's export, and the "3D" export of a placed cap imported by 002.
''' </summary>
Public Class AutocadRevitTests
    Implements IDisposable

    Private Shared ReadOnly Property F As rennolix.My.MyProject.MyForms
        Get
            Return rennolix.My.MyProject.Forms
        End Get
    End Property

    Private ReadOnly _common As String

    ''' <summary>The project, and the line types that AutoCAD's side lists in the common folder.</summary>
    Public Sub New()
        CapsProject.Open()
        _common = Ui.Run(Function() stempdir_common)
        IO.File.WriteAllLines(_common & "linetype.txt", {"CONTINUOUS", "DASHED"})
        IO.File.Delete(_common & "rsm.lsp")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub()
                   F.acad.Close()
                   F.MainForm2.Text1(22).Text = ""
               End Sub)
        CapsProject.Close()
        IO.File.Delete(_common & "linetype.txt")
        IO.File.Delete(_common & "rsm.lsp")
    End Sub

    ''' <summary>The drawing constructor's graphics settings (first line types), one mark a sheet,
    ''' "Начертить", behind its key checks (dsys5); returns the rsm.lsp of the common folder.</summary>
    Private Function Draw() As String
        Ui.PassKeyChecks()
        Ui.Answering(Sub() Ui.Press(F.MainForm2.m_nastr))
        Ui.Run(Sub()
                   For Each i In {0, 1, 2, 3, 6}
                       F.acad.Combo1(i).SelectedIndex = 0
                   Next
                   F.acad.Close()
                   F.MainForm2.Text1(22).Text = "1"
               End Sub)
        Assert.Empty(Ui.Answering(Sub() Ui.Press(F.MainForm2.Command12)))
        Return IO.File.ReadAllText(_common & "rsm.lsp")
    End Function

    <Fact>
    Public Sub PluginInstallsFromTheProgramsFolder()
        Dim home = IO.Path.Combine(IO.Path.GetTempPath(), "rvt_" & Guid.NewGuid().ToString("N")), xdg = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")
        Dim addins = IO.Path.Combine(home, "Autodesk", "Revit", "Addins", "2019")
        IO.Directory.CreateDirectory(addins)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", home)
        ' The folder where the build puts rennolix.exe.
        Dim bin = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)
        Ui.Run(Sub() sdir_ = IO.Path.Combine(bin, "..", "..", "..", "src", "bin", IO.Path.GetFileName(bin)) & "/")
        Try
            Assert.Contains("Плагин успешно установлен.", Ui.Answering(Sub() Ui.Press(Ui.MainWindow.m_torev19), "2019").Last())
            Assert.Equal({"MelvoNor.addin", "MelvoNor.dll"}, IO.Directory.GetFiles(addins).Select(Function(n) IO.Path.GetFileName(n)).OrderBy(Function(n) n, StringComparer.Ordinal))
        Finally
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", xdg)
            IO.Directory.Delete(home, True)
        End Try
    End Sub

    ''' <summary>A new project has no anchor base: "+" adds one, and fact_m's export of all marks
    ''' then reaches the constructor, which draws the selected mark.</summary>
    <Fact>
    Public Sub PlusAddsTheAnchorBaseAndFactMExportLeadsToRsmLsp()
        Dim w = Ui.MainWindow
        Ui.Run(Sub() w.Combo12(0).Items.Clear())
        Ui.Answering(Sub() Ui.Press(w.Command30(2)), "Б1")
        Assert.Equal("Б1", Ui.Run(Function() w.Combo12(0).Text))
        CapsProject.ShowMarks()
        Assert.Contains("для экспорта в DWG Конструктор", Ui.Answering(Sub() Ui.Press(F.fact_m.m_exp), "0").Single())
        Ui.Run(Sub() F.MainForm2.Combo1.SelectedIndex = 0)
        Assert.Contains("""Рсм1"")", Draw())
    End Sub

    ''' <summary>Button1: the marks exported, the current cap's (Р2, Рсм2) drawn.</summary>
    <Fact>
    Public Sub Button1DrawsTheCurrentCapsMarkIntoRsmLsp()
        Dim said = Ui.Answering(Sub() Ui.Press(Ui.MainWindow.Button1), "0")
        Assert.Contains("для экспорта в DWG Конструктор", said.Single())
        Assert.Equal("Рсм2", Ui.Run(Function() F.MainForm2.Combo1.Text))
        Dim lsp = Draw()
        Assert.Contains("""Рсм2"")", lsp)
        Assert.DoesNotContain("vrtvrvt", lsp)
    End Sub

    ''' <summary>"3D" on the current cap, which the user has placed on the site plan ("Точки": a
    ''' base point at 1000, 0 mm; "Ростверки": Р2 5000, 0 mm from it): 002 imports it at 6000, 0.</summary>
    <Fact>
    Public Sub ThreeDExportOfAPlacedCapIsImportedBy002()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "rvt_" & Guid.NewGuid().ToString("N")), rtr = IO.Path.Combine(dir, "cap.rtr")
        IO.Directory.CreateDirectory(dir)
        Dim w = Ui.MainWindow
        ' The current cap's data in the fields, as the project reader loads it (Form1.39).
        Ui.Run(Sub()
                   Ms1ChangeIndex = 2 : w.PileGrid.Row = 1 : w.PileGrid.Row = 2 : Ms1ChangeIndex = 0
                   ' Nothing on the plan yet.
                   F.sh_bt.MS1.Rows = 1 : F.sh_bt.MS1.Rows = 2 : F.sh_f.MS1.Rows = 1
               End Sub)
        Try
            Ui.Answering(Sub() Ui.Press(w.shema))
            Dim p = Ui.Run(Function() F.PlanForm)
            Ui.Answering(Sub()
                             Ui.Press(p.ToolStripButton1) : Ui.Press(F.sh_bt.Button2)
                             Ui.Press(p.ToolStripButton4) : Ui.Press(F.sh_f.Button3)
                         End Sub, "1000", "0", "Р2", "1", "5000", "0")
            Ui.Run(Sub() F.sh_bt.Close())
            PlanGroup.PlanProject.ClosePlan()
            Ui.Answering(Sub()
                             w.getfileSave.InitialDirectory = dir
                             w.getfileSave.FileName = rtr
                             Ui.Press(w.btn1)
                         End Sub, "Save")
            Dim host = Ui.Run(Function()
                                  Dim h As New RevitHost With {.RtrFile = rtr}
                                  Level.Create(h.Doc, 0)
                                  Assert.Equal(Autodesk.Revit.UI.Result.Succeeded, h.Run())
                                  Return h
                              End Function)
            Dim cap = DirectCast(New FilteredElementCollector(host.Doc).OfClass(GetType(FamilyInstance)).Single(), FamilyInstance)
            Assert.Equal("Р2-1", cap.Name)
            ' Its slab (the sixth body after 5 piles) 1500 mm wide about x = 6000 mm.
            Assert.Equal(5250, RevitExport.Bodies(host.Doc, cap)(5)(0))
        Finally
            IO.Directory.Delete(dir, True)
        End Try
    End Sub
End Class
End Namespace
