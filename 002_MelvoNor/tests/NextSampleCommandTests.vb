Imports Autodesk.Revit.DB
Imports Autodesk.Revit.DB.Structure
Imports Autodesk.Revit.UI

''' <summary>
''' Runs the add-in's command on the Revit stand-in with .rtr files written as 004 writes them
''' (PlanForm's Revit export for geology, Form1.Timer19_Tick for pile caps) and reads back what
''' it created.
''' </summary>
Public Class NextSampleCommandTests
    Private Const Ft As Double = 304.8
    ' One folder, emptied for each test and left in place: Mono's open dialog remembers the last
    ' folder and hangs when that folder is gone.
    Private ReadOnly _dir As String = Path.Combine(Path.GetTempPath(), "melvonor_tests")

    Public Sub New()
        If Directory.Exists(_dir) Then Directory.Delete(_dir, True)
        Directory.CreateDirectory(_dir)
    End Sub

    ''' <summary>The ±3 byte shift that 004 applies to a finished .rtr file.</summary>
    Private Shared Sub Shift(file As String)
        Dim b = IO.File.ReadAllBytes(file)
        Dim d As Short = 3
        For i = 0 To b.Length - 1
            Dim v As Short = b(i) + d
            If v > 255 Then v -= 256
            If v < 0 Then v += 256
            b(i) = v
            d = -d
        Next
        IO.File.WriteAllBytes(file, b)
    End Sub

    ''' <summary>A stand-in family file, as 004 copies the real ones beside the .rtr file.</summary>
    Private Sub Family(name As String, ParamArray lines As String())
        IO.File.WriteAllLines(Path.Combine(_dir, name & ".rfa"), lines)
    End Sub

    ''' <summary>Geology export of PlanForm (i_revit = 1, boxes): blocks, count, legend, offset.</summary>
    Private Function WriteGeology() As String
        Dim f = Path.Combine(_dir, "geo.rtr")
        Using w As New StreamWriter(f, False, Text.Encoding.UTF8)
            w.WriteLine("G")
            For Each b In {({"ИГЭ1", 0, 0, 2, 1, -5, -2}), ({"ИГЭ1", 2, 0, 4, 1, -5, -2}), ({"ИГЭ2", 0, 0, 4, 1, -2, 0})}
                w.WriteLine("#Земля;" & b(0))
                For Each c In {({b(1), b(2)}), ({b(1), b(4)}), ({b(3), b(2)}), ({b(3), b(4)})}
                    w.WriteLine(Format(c(0) * 1000, "0.000") & ";" & Format(c(1) * 1000, "0.000") & ";" & Format(b(5) * 1000, "0.000") & ";" & Format(b(6) * 1000, "0.000"))
                Next
            Next
            w.WriteLine("$$kol:" & Format(3, "000000000"))
            w.WriteLine("$$kol1:" & Format(2, "00000"))
            w.WriteLine("ИГЭ1;R120G80B40#")
            w.WriteLine("ИГЭ2;R200G180B100#")
            w.WriteLine("$$X:" & Format(-400, "000000000000"))
            w.WriteLine("$$Y:" & Format(200, "000000000000"))
        End Using
        Shift(f)
        Family("Zenmetro-geo_4", "Category=OST_GenericModel", "TypeParameter=Грунт", "PlacementPoints=8", "Type=ИГЭ1_empty_ZENMETRO")
        Return f
    End Function

    <Fact>
    Public Sub GeologyFileMakesOneAdaptiveInstancePerBlock()
        Dim host As New RevitHost With {.RtrFile = WriteGeology(), .UseExportColours = True}
        Dim clay = Material.Create(host.Doc, "Глина")
        Dim sand = Material.Create(host.Doc, "Песок")
        host.Materials("ИГЭ1") = "Глина"
        host.Materials("ИГЭ2") = "Песок"

        Assert.Equal(Result.Succeeded, host.Run())

        Assert.Empty(host.Messages)
        Dim types = New FilteredElementCollector(host.Doc).OfClass(GetType(FamilySymbol)).Cast(Of FamilySymbol)().ToList()
        Assert.Equal({"ИГЭ1_ZENMETRO", "ИГЭ2_ZENMETRO"}, types.Select(Function(t) t.Name))
        Assert.Equal(clay, types(0).LookupParameter("Грунт").AsElementId())
        Assert.Equal(sand, types(1).LookupParameter("Грунт").AsElementId())
        Dim clayColour = DirectCast(host.Doc.GetElement(clay), Material).Color
        Assert.Equal({120, 80, 40}, {clayColour.Red, clayColour.Green, clayColour.Blue}.Select(Function(v) CInt(v)))
        Dim blocks = New FilteredElementCollector(host.Doc).OfClass(GetType(FamilyInstance)).Cast(Of FamilyInstance)().ToList()
        Assert.Equal({"ИГЭ1_ZENMETRO", "ИГЭ1_ZENMETRO", "ИГЭ2_ZENMETRO"}, blocks.Select(Function(b) b.Name))
        Assert.Equal({"ИГЭ1", "ИГЭ1", "ИГЭ2"}, blocks.Select(Function(b) b.Parameter(BuiltInParameter.ALL_MODEL_INSTANCE_COMMENTS).AsString()))
        ' File millimetres plus the export's offset ($$X -400, $$Y 200 give +400, -200), in feet.
        Dim pts = AdaptiveComponentInstanceUtils.GetInstancePlacementPointElementRefIds(blocks(1)).Select(Function(id) DirectCast(host.Doc.GetElement(id), ReferencePoint).Position).ToList()
        Assert.Equal(8, pts.Count)
        Assert.Equal({2400 / Ft, -200 / Ft, -5000 / Ft}, {pts(0).X, pts(0).Y, pts(0).Z}, New RoundedComparer)
        Assert.Equal(-2000 / Ft, pts(1).Z, 6)
        Assert.Equal({4400 / Ft, -200 / Ft}, {pts(6).X, pts(6).Y}, New RoundedComparer)
        Assert.True(JoinGeometryUtils.AreElementsJoined(host.Doc, blocks(0), blocks(1)))
        Assert.False(File.Exists(Path.Combine(_dir, "torevit$$$.rfa")))
        Assert.True(File.Exists(host.RtrFile))
    End Sub

    <Fact>
    Public Sub GeologyFileWithFewerThanTwoMaterialsGetsTheMessage()
        Dim host As New RevitHost With {.RtrFile = WriteGeology()}
        Material.Create(host.Doc, "По умолчанию")

        Assert.Equal(Result.Succeeded, host.Run())

        Assert.Equal({"Материалы: В проекте отсутстуют материалы !"}, host.Messages)
        Assert.Empty(New FilteredElementCollector(host.Doc).OfClass(GetType(FamilyInstance)))
        Assert.False(File.Exists(Path.Combine(_dir, "torevit$$$.rfa")))
    End Sub

    <Fact>
    Public Sub PileCapFileMakesFamilyInstanceVolumesAndRebar()
        Dim f = Path.Combine(_dir, "caps.rtr")
        FileOpen(1, f, OpenMode.Output)
        ' Header of Timer19_Tick: the four steel grades, then the number of caps.
        WriteLine(1, "(A240)")
        WriteLine(1, "(A400)")
        WriteLine(1, "(A500C)")
        WriteLine(1, "(B500)")
        WriteLine(1, 1)
        WriteLine(1, "Р1")
        WriteLine(1, "kol")
        ' The concrete grades (cap, grout, bedding, piles), ended by a blank line.
        WriteLine(1, "Бетон B25 F150 W6")
        WriteLine(1, "Бетон B15 ( Подливка )")
        WriteLine(1, "Бетон B7.5")
        WriteLine(1, "Бетон B20")
        WriteLine(1, "")
        ' What the reader takes next: centre x, y, turn in degrees, rebar flag.
        WriteLine(1, 5000, 3000, "0", 1)
        ' Bodies in mm (x, y, z, length or diameter, width, height): two piles, footing, plate, pedestal.
        WriteLine(1, "sv", "100", 300, 300, -6000, 400, 0, 6000)
        WriteLine(1, "sv", "100", 1500, 300, -6000, 400, 0, 6000)
        WriteLine(1, "podg", "1", -100, -100, -100, 2000, 800, 100)
        WriteLine(1, "pl1", "1", 0, 0, 0, 1800, 600, 500)
        WriteLine(1, "podk", "1", 600, 100, 500, 600, 400, 600)
        ' Bar rows of the plate (d, count, -, x, y, z, end, spread) and a hooked tie ("8", as MainForm2 writes it).
        WriteLine(1, "arm", "1", 12, 5, 0, 100, 50, 50, 550, 1600)
        WriteLine(1, "arm", "2", 12, 3, 0, 50, 100, 62, 1750, 400)
        WriteLine(1, "arm", "8", 10, 200, 50, 650, 150, 650, 450, 1150, 450, 1150, 150, 1050)
        WriteLine(1, "end")
        FileClose(1)
        Shift(f)
        Family("torevit", "Category=OST_StructuralFoundation", "Parameter=Подливка, м3", "Parameter=Подготовка, м3",
               "Parameter=Фундамент, м3", "Parameter=Подбетонка, м3", "Parameter=Ростверк, м3", "Parameter=Буронабивные сваи, м3")
        Family("torevit_77", "Category=OST_Rebar")
        Dim host As New RevitHost With {.RtrFile = f, .LevelIndex = 1}
        Level.Create(host.Doc, 0)
        Dim level2 = Level.Create(host.Doc, 3000 / Ft)

        Assert.Equal(Result.Succeeded, host.Run())

        Assert.Empty(host.Messages)
        Dim barTypes = New FilteredElementCollector(host.Doc).OfClass(GetType(RebarBarType)).Cast(Of RebarBarType)().ToList()
        Assert.Equal(18 * 4, barTypes.Count)
        Assert.Equal(12 / Ft, barTypes.Single(Function(t) t.Name = " 12-(A240)").BarDiameter, 9)
        Assert.Single(New FilteredElementCollector(host.Doc).OfClass(GetType(RebarShape)), Function(s) s.Name = "torevit_77")
        Dim cap = DirectCast(New FilteredElementCollector(host.Doc).OfClass(GetType(FamilyInstance)).Single(), FamilyInstance)
        Assert.Equal("Р1-1", cap.Name)
        Assert.Equal(level2.Id, cap.LevelId)
        Assert.Equal(6, New FilteredElementCollector(host.Doc.EditFamily(cap.Symbol.Family)).OfClass(GetType(Extrusion)).Count())
        Dim pile = Math.PI * 400 ^ 2 / 4
        Assert.Equal((1800.0 * 600 * 500 + 600 * 400 * 600) / Ft ^ 3, cap.LookupParameter("Ростверк, м3").AsDouble(), 3)
        Assert.Equal(2 * pile * 6000 / Ft ^ 3, cap.LookupParameter("Буронабивные сваи, м3").AsDouble(), 3)
        Assert.Equal((2000.0 * 800 * 100 - 2 * pile * 100) / Ft ^ 3, cap.LookupParameter("Подготовка, м3").AsDouble(), 3)
        Assert.Equal(600.0 * 400 * 50 / Ft ^ 3, cap.LookupParameter("Подливка, м3").AsDouble(), 3)
        Dim bars = New FilteredElementCollector(host.Doc).OfClass(GetType(Rebar)).Cast(Of Rebar)().ToList()
        Assert.Equal(4, bars.Count)
        Assert.All(bars, Sub(b) Assert.Equal(cap.Id, b.GetHostId()))
        ' First row: bars along Y at the level's height plus z, 5 of them over 1600 mm.
        Assert.Equal(" 12-(A240)", bars(0).BarType.Name)
        Dim c = bars(0).Curves.Single()
        Assert.Equal({100 / Ft, 50 / Ft, 3050 / Ft, 100 / Ft, 550 / Ft, 3050 / Ft}, {c.GetEndPoint(0).X, c.GetEndPoint(0).Y, c.GetEndPoint(0).Z, c.GetEndPoint(1).X, c.GetEndPoint(1).Y, c.GetEndPoint(1).Z}, New RoundedComparer)
        Assert.Equal({5, 3}, bars.Take(2).Select(Function(b) b.Quantity))
        Assert.Equal(1600 / Ft, bars(0).ArrayLength, 6)
        ' The hooked tie: a closed loop of four bars' sides, 6 over the 1000 mm height.
        Assert.Equal(" 10-(A400)", bars(2).BarType.Name)
        Assert.Equal(4, bars(2).Curves.Count)
        Assert.Equal(6, bars(2).Quantity)
        Assert.False(File.Exists(Path.Combine(_dir, "torevit$$$.rfa")))
        Assert.False(File.Exists(Path.Combine(_dir, "Р1-1.rfa")))
    End Sub

    ''' <summary>Compares lengths in feet to 6 decimals.</summary>
    Private Class RoundedComparer
        Implements IEqualityComparer(Of Double)
        Public Overloads Function Equals(x As Double, y As Double) As Boolean Implements IEqualityComparer(Of Double).Equals
            Return Math.Abs(x - y) < 0.000001
        End Function
        Public Overloads Function GetHashCode(obj As Double) As Integer Implements IEqualityComparer(Of Double).GetHashCode
            Return 0
        End Function
    End Class
End Class
