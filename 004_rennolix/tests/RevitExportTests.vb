Imports System.Linq
Imports Autodesk.Revit.DB
Imports Autodesk.Revit.DB.Structure
Imports rennolix.Tests.RevitExportGroup.RevitExport
Imports rennolix.Tests.ActualMarksGroup
Imports rennolix.Tests.PlanGroup
Imports rennolix.Tests.SoilMass3DGroup
Namespace RevitExportGroup

''' <summary>
''' The main program's Revit export, imported by the add-in (002, NextSampleCommand.Execute) on the
''' Revit stand-in as Revit would run it (RevitHost answers its dialogs): what was created must be
''' what the program wrote (counts, names, positions in feet from the program's millimetres).
''' </summary>
Friend NotInheritable Class RevitExport
    Friend Const Ft As Double = 304.8

    Friend Shared ReadOnly Property F As rennolix.My.MyProject.MyForms
        Get
            Return rennolix.My.MyProject.Forms
        End Get
    End Property

    Friend Shared Function TempDir() As String
        Dim d = IO.Path.Combine(IO.Path.GetTempPath(), "rvx_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(d)
        Return d
    End Function

    ''' <summary>PlanForm's "Revit" button (ToolStripButton48) with the choice of the revit window
    ''' (RadioButton1..6) and the file; returns what the dialogs said.</summary>
    Friend Shared Function PlanExport(choice As Integer, rtr As String) As List(Of String)
        Return Ui.Answering(Sub()
                                Dim tm As New Timer With {.Interval = 100}
                                AddHandler tm.Tick, Sub()
                                                        If Not F.revit.Visible Then Exit Sub
                                                        tm.Stop()
                                                        CType(F.revit.Controls.Find("RadioButton" & choice, True)(0), RadioButton).Checked = True
                                                        F.revit.Button1.PerformClick()
                                                    End Sub
                                tm.Start()
                                F.PlanForm.getfileSave.InitialDirectory = IO.Path.GetDirectoryName(rtr)
                                F.PlanForm.getfileSave.FileName = rtr
                                F.PlanForm.ToolStripButton48.PerformClick()
                            End Sub, "Save")
    End Function

    ''' <summary>The extrusions of an imported family, each as its sketch plane's origin and its
    ''' height, in mm.</summary>
    Friend Shared Function Bodies(doc As Document, fi As FamilyInstance) As List(Of Double())
        Return New FilteredElementCollector(doc.EditFamily(fi.Symbol.Family)).OfClass(GetType(Extrusion)).Cast(Of Extrusion)().
            Select(Function(e)
                       Dim o = e.SketchPlane.GetPlane().Origin
                       Return New Double() {Math.Round(o.X * Ft), Math.Round(o.Y * Ft), Math.Round(o.Z * Ft), Math.Round(e.EndOffset * Ft)}
                   End Function).ToList()
    End Function
End Class

Public Class RevitCapExportTests
    ''' <summary>The project of CapsProject with the current cap's data in the main window (as
    ''' after opening it), its relative zero at 150 m and its base point at (1000, 500) mm turned
    ''' by turn degrees.</summary>
    Private Shared Sub Project(turn As String)
        CapsProject.Open()
        Ui.Run(Sub()
                   Ms1ChangeIndex = 2 : Ui.MainWindow.PileGrid.Row = 1 : Ui.MainWindow.PileGrid.Row = 2 : Ms1ChangeIndex = 0
                   F.BoreholeForm.Text1.Text = "150"
                   F.sh_bt.MS1.Rows = 3
                   For c = 0 To 4
                       F.sh_bt.MS1.TextMatrix(1, c) = {"1", "1000", "500", "", turn}(c)
                   Next
               End Sub)
    End Sub

    Private Shared Function Import(rtr As String) As RevitHost
        Return Ui.Run(Function()
                          Dim host As New RevitHost With {.RtrFile = rtr}
                          Level.Create(host.Doc, 0)
                          Assert.Equal(Autodesk.Revit.UI.Result.Succeeded, host.Run())
                          Return host
                      End Function)
    End Function

    ''' <summary>The plan's "all caps with reinforcement": Р1 placed twice and Р2 once become the
    ''' families Р1-1, Р1-2, Р2-1 with their piles, slab, pedestal (and its pad), the bottom mesh and
    ''' the pedestal's ties.</summary>
    <Fact>
    Public Sub CapsOfThePlanImportIntoRevitWithTheirBodiesAndBars()
        Project("0")
        Dim dir = TempDir(), rtr = IO.Path.Combine(dir, "caps.rtr")
        Try
            Ui.Answering(Sub() Ui.Press(Ui.MainWindow.shema))
            Assert.Contains("Генерация успешно завершена.", PlanExport(3, rtr).Last())
            Assert.True(IO.File.Exists(IO.Path.Combine(dir, "torevit.rfa")))
            Dim host = Import(rtr)

            Assert.Empty(host.Messages)
            Dim caps = New FilteredElementCollector(host.Doc).OfClass(GetType(FamilyInstance)).Cast(Of FamilyInstance)().ToList()
            Assert.Equal({"Р1-1", "Р1-2", "Р2-1"}, caps.Select(Function(c) c.Name))
            ' Р1: 4 piles, slab, pedestal, its pad; Р2: 5 piles.
            Assert.Equal({7, 7, 8}, caps.Select(Function(c) Bodies(host.Doc, c).Count))
            ' Р1-2 at 1000 + 3000, 500 mm on the plan, its bottom at 150 - 0.3 - 0.6 m: the first
            ' pile (-0.3, -0.3 m, 0.3 m square, 5 m, its head 50 mm in the slab), slab, pedestal.
            Dim b = Bodies(host.Doc, caps(1))
            Assert.Equal(New Double() {3550, 50, 149100 + 50 - 5000, 5000}, b(0))
            Assert.Equal(New Double() {3400, -100, 149100, 300}, b(4))
            Assert.Equal(New Double() {3800, 300, 149400, 300}, b(5))
            ' The add-in sums the volume in a Single (7 digits) of its Single-precision foot: to 1e-5 ft3.
            Assert.Equal((1500.0 * 1500 * 600 + 500 * 500 * 300) / Ft ^ 3, caps(2).LookupParameter("Ростверк, м3").AsDouble(), 0.00001)
            ' Per cap two mesh rows and two ties per tie record (Р2 with two intermediate ones).
            Dim bars = New FilteredElementCollector(host.Doc).OfClass(GetType(Rebar)).Cast(Of Rebar)().ToList()
            Assert.Equal(16, bars.Count)
            Assert.Equal(" 12-(A400)", bars(0).BarType.Name)
            Assert.Equal(7, bars(0).Quantity)
            Assert.Equal(149168, Math.Round(bars(0).Curves(0).GetEndPoint(0).Z * Ft))
            Assert.Empty(Ui.Errors)
        Finally
            Ui.Run(Sub() F.PlanForm.Close())
            CapsProject.Close()
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

    ''' <summary>The main window's "3D" button exports the current cap alone; on a base point
    ''' turned by 90 degrees it is turned with it, and with its slab not reinforced it goes without
    ''' bars.</summary>
    <Fact>
    Public Sub ThreeDButtonExportsTheCurrentCapTurnedWithItsBasePointAndWithoutBarsWhenUnreinforced()
        Project("90")
        Dim dir = TempDir(), rtr = IO.Path.Combine(dir, "р2.rtr")
        Try
            Dim w = Ui.MainWindow
            ' The cap's frame is unlocked as after a calculation (unlocking).
            Ui.Run(Sub()
                       IsfmTable(2, 12) = 0
                       w.Frame1.Enabled = True
                   End Sub)
            Ui.Answering(Sub()
                             w.getfileSave.InitialDirectory = dir
                             w.getfileSave.FileName = rtr
                             w.btn1.PerformClick()
                         End Sub, "Save")
            Dim host = Import(rtr)

            Dim cap = DirectCast(New FilteredElementCollector(host.Doc).OfClass(GetType(FamilyInstance)).Single(), FamilyInstance)
            Assert.Equal("Р2-1", cap.Name)
            Assert.Empty(New FilteredElementCollector(host.Doc).OfClass(GetType(Rebar)))
            ' 6000 mm east of the base point, turned clockwise by 90 degrees: 6000 mm south of it.
            Assert.Equal(New Double() {250, -6250, 148800, 600}, Bodies(host.Doc, cap)(5))
            Assert.Equal(-Math.PI / 2, cap.Location.Rotation, 6)
            Assert.Equal({6500 / Ft, -4500 / Ft}, {cap.Location.Point.X, cap.Location.Point.Y}, New Rounded)
            Assert.True(Ui.Run(Function() w.Enabled))
        Finally
            Ui.Run(Sub() Ui.MainWindow.Frame1.Enabled = False)
            CapsProject.Close()
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

    ''' <summary>"3D" refuses a cap that is not placed on the scheme (Р2, with Р1 placed)
    ''' before asking for the file; nothing is written and the main window stays enabled.</summary>
    <Fact>
    Public Sub ThreeDButtonRefusesACapNotPlacedOnTheScheme()
        Project("0")
        Dim dir = TempDir(), rtr = IO.Path.Combine(dir, "р2.rtr")
        Try
            Dim w = Ui.MainWindow
            Ui.Run(Sub()
                       F.sh_f.MS1.Rows = 3
                       w.Frame1.Enabled = True
                   End Sub)
            Dim said = Ui.Answering(Sub()
                                        w.getfileSave.InitialDirectory = dir
                                        w.getfileSave.FileName = rtr
                                        Ui.Press(w.btn1)
                                    End Sub, "Save")
            Assert.Equal(1, said.Count)
            Assert.Contains("Ростверк Р2 не размещен на схеме", said(0))
            Assert.False(IO.File.Exists(rtr))
            Assert.True(Ui.Run(Function() w.Enabled))
        Finally
            Ui.Run(Sub() Ui.MainWindow.Frame1.Enabled = False)
            CapsProject.Close()
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

    Private Class Rounded
        Implements IEqualityComparer(Of Double)
        Public Overloads Function Equals(x As Double, y As Double) As Boolean Implements IEqualityComparer(Of Double).Equals
            Return Math.Abs(x - y) < 0.000001
        End Function
        Public Overloads Function GetHashCode(obj As Double) As Integer Implements IEqualityComparer(Of Double).GetHashCode
            Return 0
        End Function
    End Class
End Class

Public Class RevitGeologyExportTests
    ''' <summary>The plan's "soil mass as blocks" with the program's own family files: each soil
    ''' box of the loaded mass becomes one block of its soil's type and material, at the mass's
    ''' place (the file's offset brings it back to the plan).</summary>
    <Fact>
    Public Sub SoilMassOfThePlanImportsIntoRevitAsBlocks()
        Dim dir = TempDir(), mass = IO.Path.Combine(dir, "mass.3dg"), rtr = IO.Path.Combine(dir, "geo.rtr")
        SoilMassFile.Write(mass, True)
        Dim p = PlanProject.OpenPlan()
        Try
            SoilMassFile.Load(p, mass)
            Assert.Contains("Генерация успешно завершена.", PlanExport(1, rtr).Last())
            Dim host = Ui.Run(Function()
                                  Dim h As New RevitHost With {.RtrFile = rtr}
                                  Material.Create(h.Doc, "Глина")
                                  Material.Create(h.Doc, "Песок")
                                  h.Materials("Суглинок") = "Глина"
                                  h.Materials("Песок") = "Песок"
                                  Assert.Equal(Autodesk.Revit.UI.Result.Succeeded, h.Run())
                                  Return h
                              End Function)

            Assert.Empty(host.Messages)
            Dim blocks = New FilteredElementCollector(host.Doc).OfClass(GetType(FamilyInstance)).Cast(Of FamilyInstance)().ToList()
            Assert.Equal({"Суглинок_ZENMETRO", "Песок_ZENMETRO"}, blocks.Select(Function(b) b.Name))
            Dim pts = AdaptiveComponentInstanceUtils.GetInstancePlacementPointElementRefIds(blocks(0)).Select(Function(id) DirectCast(host.Doc.GetElement(id), ReferencePoint).Position).ToList()
            ' The loam box (10 x 6 m) from the plan's origin, from 147.5 up to 150.5 m.
            Assert.Equal(New Double() {0, 0, 147500, 150500}, {pts(0).X, pts(0).Y, pts(0).Z, pts(1).Z}.Select(Function(v) Math.Round(v * Ft)))
            Assert.Equal(New Double() {10000, 0}, {pts(6).X, pts(6).Y}.Select(Function(v) Math.Round(v * Ft)))
        Finally
            PlanProject.ClosePlan()
            Ui.Run(Sub() i_revit = 0)
            IO.Directory.Delete(dir, True)
        End Try
    End Sub
End Class

Public Class RevitPluginTests
    ''' <summary>"Plug-in for Revit" (m_torev19): the add-in and its manifest, which the build puts
    ''' beside the program, go to the Revit add-ins folder of the year given, in the user's
    ''' application data; a year before 2019 is refused.</summary>
    <Fact>
    Public Sub PluginIsCopiedIntoTheRevitAddinsFolderOfTheYear()
        Dim home = TempDir(), xdg = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")
        Dim addins = IO.Path.Combine(home, "Autodesk", "Revit", "Addins", "2019")
        IO.Directory.CreateDirectory(addins)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", home)
        Try
            Dim w = Ui.MainWindow
            Assert.Contains("не ранее 2019", Ui.Answering(Sub() w.m_torev19.PerformClick(), "2018").Last())
            Assert.Empty(IO.Directory.GetFiles(addins))
            Assert.Contains("Плагин успешно установлен.", Ui.Answering(Sub() w.m_torev19.PerformClick(), "2019").Last())
            Assert.Equal({"MelvoNor.addin", "MelvoNor.dll"}, IO.Directory.GetFiles(addins).Select(Function(n) IO.Path.GetFileName(n)).OrderBy(Function(n) n, StringComparer.Ordinal))
            Assert.Contains("MelvoNor.NextSampleCommand", IO.File.ReadAllText(IO.Path.Combine(addins, "MelvoNor.addin")))
        Finally
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", xdg)
            IO.Directory.Delete(home, True)
        End Try
    End Sub
End Class
End Namespace
